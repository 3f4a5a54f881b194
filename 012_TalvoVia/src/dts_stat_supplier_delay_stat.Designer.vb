Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dts_stat_supplier_delay_stat"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class dts_stat_supplier_delay_stat
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_STAT_delay_per_supliers As TBL_STAT_delay_per_supliersDataTable
    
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
            If (Not (ds.Tables("TBL_STAT_delay_per_supliers")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_STAT_delay_per_supliersDataTable(ds.Tables("TBL_STAT_delay_per_supliers")))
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
    Public ReadOnly Property TBL_STAT_delay_per_supliers() As TBL_STAT_delay_per_supliersDataTable
        Get
            Return Me.tableTBL_STAT_delay_per_supliers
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
        Dim cln As dts_stat_supplier_delay_stat = CType(MyBase.Clone,dts_stat_supplier_delay_stat)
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
            If (Not (ds.Tables("TBL_STAT_delay_per_supliers")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_STAT_delay_per_supliersDataTable(ds.Tables("TBL_STAT_delay_per_supliers")))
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
        Me.tableTBL_STAT_delay_per_supliers = CType(MyBase.Tables("TBL_STAT_delay_per_supliers"),TBL_STAT_delay_per_supliersDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_STAT_delay_per_supliers) Is Nothing) Then
                Me.tableTBL_STAT_delay_per_supliers.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dts_stat_supplier_delay_stat"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_STAT_delay_per_supliers = New TBL_STAT_delay_per_supliersDataTable()
        MyBase.Tables.Add(Me.tableTBL_STAT_delay_per_supliers)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_STAT_delay_per_supliers() As Boolean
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
        Dim ds As dts_stat_supplier_delay_stat = New dts_stat_supplier_delay_stat()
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
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Delegate Sub TBL_STAT_delay_per_supliersRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_STAT_delay_per_supliersRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_STAT_delay_per_supliersDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnidfour As Global.System.Data.DataColumn
        
        Private columnvendor_code As Global.System.Data.DataColumn
        
        Private columnvendor_name As Global.System.Data.DataColumn
        
        Private columnNB_CMD_PO As Global.System.Data.DataColumn
        
        Private columnNB_LINES As Global.System.Data.DataColumn
        
        Private columnNB_LINES_DELAYED As Global.System.Data.DataColumn
        
        Private columnNB_LINES_DELAYED_NOT_JUSTIFIED As Global.System.Data.DataColumn
        
        Private columnPERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIED As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_STAT_delay_per_supliers"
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
        Public ReadOnly Property idfourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidfour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property vendor_codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvendor_code
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property vendor_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvendor_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NB_CMD_POColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNB_CMD_PO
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
        Public ReadOnly Property NB_LINES_DELAYED_NOT_JUSTIFIEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNB_LINES_DELAYED_NOT_JUSTIFIED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIED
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_STAT_delay_per_supliersRow
            Get
                Return CType(Me.Rows(index),TBL_STAT_delay_per_supliersRow)
            End Get
        End Property
        
        Public Event TBL_STAT_delay_per_supliersRowChanging As TBL_STAT_delay_per_supliersRowChangeEventHandler
        
        Public Event TBL_STAT_delay_per_supliersRowChanged As TBL_STAT_delay_per_supliersRowChangeEventHandler
        
        Public Event TBL_STAT_delay_per_supliersRowDeleting As TBL_STAT_delay_per_supliersRowChangeEventHandler
        
        Public Event TBL_STAT_delay_per_supliersRowDeleted As TBL_STAT_delay_per_supliersRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_STAT_delay_per_supliersRow(ByVal row As TBL_STAT_delay_per_supliersRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_STAT_delay_per_supliersRow(ByVal idfour As Integer, ByVal vendor_code As String, ByVal vendor_name As String, ByVal NB_CMD_PO As Integer, ByVal NB_LINES As Integer, ByVal NB_LINES_DELAYED As Integer, ByVal NB_LINES_DELAYED_NOT_JUSTIFIED As Integer, ByVal PERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIED As Decimal) As TBL_STAT_delay_per_supliersRow
            Dim rowTBL_STAT_delay_per_supliersRow As TBL_STAT_delay_per_supliersRow = CType(Me.NewRow,TBL_STAT_delay_per_supliersRow)
            Dim columnValuesArray() As Object = New Object() {idfour, vendor_code, vendor_name, NB_CMD_PO, NB_LINES, NB_LINES_DELAYED, NB_LINES_DELAYED_NOT_JUSTIFIED, PERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIED}
            rowTBL_STAT_delay_per_supliersRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_STAT_delay_per_supliersRow)
            Return rowTBL_STAT_delay_per_supliersRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_STAT_delay_per_supliersDataTable = CType(MyBase.Clone,TBL_STAT_delay_per_supliersDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_STAT_delay_per_supliersDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidfour = MyBase.Columns("idfour")
            Me.columnvendor_code = MyBase.Columns("vendor_code")
            Me.columnvendor_name = MyBase.Columns("vendor_name")
            Me.columnNB_CMD_PO = MyBase.Columns("NB_CMD_PO")
            Me.columnNB_LINES = MyBase.Columns("NB_LINES")
            Me.columnNB_LINES_DELAYED = MyBase.Columns("NB_LINES_DELAYED")
            Me.columnNB_LINES_DELAYED_NOT_JUSTIFIED = MyBase.Columns("NB_LINES_DELAYED_NOT_JUSTIFIED")
            Me.columnPERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIED = MyBase.Columns("PERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIED")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidfour = New Global.System.Data.DataColumn("idfour", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidfour)
            Me.columnvendor_code = New Global.System.Data.DataColumn("vendor_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvendor_code)
            Me.columnvendor_name = New Global.System.Data.DataColumn("vendor_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvendor_name)
            Me.columnNB_CMD_PO = New Global.System.Data.DataColumn("NB_CMD_PO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNB_CMD_PO)
            Me.columnNB_LINES = New Global.System.Data.DataColumn("NB_LINES", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNB_LINES)
            Me.columnNB_LINES_DELAYED = New Global.System.Data.DataColumn("NB_LINES_DELAYED", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNB_LINES_DELAYED)
            Me.columnNB_LINES_DELAYED_NOT_JUSTIFIED = New Global.System.Data.DataColumn("NB_LINES_DELAYED_NOT_JUSTIFIED", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNB_LINES_DELAYED_NOT_JUSTIFIED)
            Me.columnPERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIED = New Global.System.Data.DataColumn("PERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIED", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIED)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_STAT_delay_per_supliersRow() As TBL_STAT_delay_per_supliersRow
            Return CType(Me.NewRow,TBL_STAT_delay_per_supliersRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_STAT_delay_per_supliersRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_STAT_delay_per_supliersRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TBL_STAT_delay_per_supliersRowChanged(Me, New TBL_STAT_delay_per_supliersRowChangeEvent(CType(e.Row,TBL_STAT_delay_per_supliersRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TBL_STAT_delay_per_supliersRowChanging(Me, New TBL_STAT_delay_per_supliersRowChangeEvent(CType(e.Row,TBL_STAT_delay_per_supliersRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TBL_STAT_delay_per_supliersRowDeleted(Me, New TBL_STAT_delay_per_supliersRowChangeEvent(CType(e.Row,TBL_STAT_delay_per_supliersRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TBL_STAT_delay_per_supliersRowDeleting(Me, New TBL_STAT_delay_per_supliersRowChangeEvent(CType(e.Row,TBL_STAT_delay_per_supliersRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_STAT_delay_per_supliersRow(ByVal row As TBL_STAT_delay_per_supliersRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dts_stat_supplier_delay_stat = New dts_stat_supplier_delay_stat()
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
            attribute2.FixedValue = "TBL_STAT_delay_per_supliersDataTable"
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
    Public Class TBL_STAT_delay_per_supliersRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_STAT_delay_per_supliers As TBL_STAT_delay_per_supliersDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_STAT_delay_per_supliers = CType(Me.Table,TBL_STAT_delay_per_supliersDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idfour() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_delay_per_supliers.idfourColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idfour' dans la table 'TBL_STAT_delay_per_supliers' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_delay_per_supliers.idfourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property vendor_code() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_delay_per_supliers.vendor_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'vendor_code' dans la table 'TBL_STAT_delay_per_suplie"& _ 
                            "rs' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_delay_per_supliers.vendor_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property vendor_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_delay_per_supliers.vendor_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'vendor_name' dans la table 'TBL_STAT_delay_per_supliers"& _ 
                            "' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_delay_per_supliers.vendor_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NB_CMD_PO() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_delay_per_supliers.NB_CMD_POColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NB_CMD_PO' dans la table 'TBL_STAT_delay_per_supliers"& _ 
                            "' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_delay_per_supliers.NB_CMD_POColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NB_LINES() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_delay_per_supliers.NB_LINESColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NB_LINES' dans la table 'TBL_STAT_delay_per_supliers"& _ 
                            "' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_delay_per_supliers.NB_LINESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NB_LINES_DELAYED() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_delay_per_supliers.NB_LINES_DELAYEDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NB_LINES_DELAYED' dans la table 'TBL_STAT_delay_per_su"& _ 
                            "pliers' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_delay_per_supliers.NB_LINES_DELAYEDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NB_LINES_DELAYED_NOT_JUSTIFIED() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_delay_per_supliers.NB_LINES_DELAYED_NOT_JUSTIFIEDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NB_LINES_DELAYED_NOT_JUSTIFIED' dans la table 'TBL_STA"& _ 
                            "T_delay_per_supliers' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_delay_per_supliers.NB_LINES_DELAYED_NOT_JUSTIFIEDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIED() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_delay_per_supliers.PERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIEDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIED' dans la tabl"& _ 
                            "e 'TBL_STAT_delay_per_supliers' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_delay_per_supliers.PERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIEDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidfourNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_delay_per_supliers.idfourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidfourNull()
            Me(Me.tableTBL_STAT_delay_per_supliers.idfourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isvendor_codeNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_delay_per_supliers.vendor_codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setvendor_codeNull()
            Me(Me.tableTBL_STAT_delay_per_supliers.vendor_codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isvendor_nameNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_delay_per_supliers.vendor_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setvendor_nameNull()
            Me(Me.tableTBL_STAT_delay_per_supliers.vendor_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNB_CMD_PONull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_delay_per_supliers.NB_CMD_POColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNB_CMD_PONull()
            Me(Me.tableTBL_STAT_delay_per_supliers.NB_CMD_POColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNB_LINESNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_delay_per_supliers.NB_LINESColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNB_LINESNull()
            Me(Me.tableTBL_STAT_delay_per_supliers.NB_LINESColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNB_LINES_DELAYEDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_delay_per_supliers.NB_LINES_DELAYEDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNB_LINES_DELAYEDNull()
            Me(Me.tableTBL_STAT_delay_per_supliers.NB_LINES_DELAYEDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNB_LINES_DELAYED_NOT_JUSTIFIEDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_delay_per_supliers.NB_LINES_DELAYED_NOT_JUSTIFIEDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNB_LINES_DELAYED_NOT_JUSTIFIEDNull()
            Me(Me.tableTBL_STAT_delay_per_supliers.NB_LINES_DELAYED_NOT_JUSTIFIEDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIEDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_delay_per_supliers.PERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIEDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIEDNull()
            Me(Me.tableTBL_STAT_delay_per_supliers.PERCENTAGE_OF_LINES_DELAYED_NOT_JUSTIFIEDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_STAT_delay_per_supliersRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_STAT_delay_per_supliersRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_STAT_delay_per_supliersRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_STAT_delay_per_supliersRow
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
