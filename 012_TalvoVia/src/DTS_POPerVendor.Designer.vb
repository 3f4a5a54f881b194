Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DTS_POPerVendor"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class DTS_POPerVendor
    Inherits Global.System.Data.DataSet
    
    Private tableSTAT_POPERFOUR As STAT_POPERFOURDataTable
    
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("STAT_POPERFOUR")) Is Nothing) Then
                MyBase.Tables.Add(New STAT_POPERFOURDataTable(ds.Tables("STAT_POPERFOUR")))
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
    Public ReadOnly Property STAT_POPERFOUR() As STAT_POPERFOURDataTable
        Get
            Return Me.tableSTAT_POPERFOUR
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
        Dim cln As DTS_POPerVendor = CType(MyBase.Clone,DTS_POPerVendor)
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("STAT_POPERFOUR")) Is Nothing) Then
                MyBase.Tables.Add(New STAT_POPERFOURDataTable(ds.Tables("STAT_POPERFOUR")))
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
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
        Me.tableSTAT_POPERFOUR = CType(MyBase.Tables("STAT_POPERFOUR"),STAT_POPERFOURDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSTAT_POPERFOUR) Is Nothing) Then
                Me.tableSTAT_POPERFOUR.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DTS_POPerVendor"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DTS_POPerVendor.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableSTAT_POPERFOUR = New STAT_POPERFOURDataTable
        MyBase.Tables.Add(Me.tableSTAT_POPERFOUR)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSTAT_POPERFOUR() As Boolean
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
        Dim ds As DTS_POPerVendor = New DTS_POPerVendor
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    
    Public Delegate Sub STAT_POPERFOURRowChangeEventHandler(ByVal sender As Object, ByVal e As STAT_POPERFOURRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class STAT_POPERFOURDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnVENDOR As Global.System.Data.DataColumn
        
        Private column01 As Global.System.Data.DataColumn
        
        Private column02 As Global.System.Data.DataColumn
        
        Private column03 As Global.System.Data.DataColumn
        
        Private column04 As Global.System.Data.DataColumn
        
        Private column05 As Global.System.Data.DataColumn
        
        Private column06 As Global.System.Data.DataColumn
        
        Private column07 As Global.System.Data.DataColumn
        
        Private column08 As Global.System.Data.DataColumn
        
        Private column09 As Global.System.Data.DataColumn
        
        Private column10 As Global.System.Data.DataColumn
        
        Private column11 As Global.System.Data.DataColumn
        
        Private column12 As Global.System.Data.DataColumn
        
        Private columnTOTAL As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "STAT_POPERFOUR"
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
        Public ReadOnly Property VENDORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDOR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _01Column() As Global.System.Data.DataColumn
            Get
                Return Me.column01
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _02Column() As Global.System.Data.DataColumn
            Get
                Return Me.column02
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _03Column() As Global.System.Data.DataColumn
            Get
                Return Me.column03
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _04Column() As Global.System.Data.DataColumn
            Get
                Return Me.column04
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _05Column() As Global.System.Data.DataColumn
            Get
                Return Me.column05
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _06Column() As Global.System.Data.DataColumn
            Get
                Return Me.column06
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _07Column() As Global.System.Data.DataColumn
            Get
                Return Me.column07
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _08Column() As Global.System.Data.DataColumn
            Get
                Return Me.column08
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _09Column() As Global.System.Data.DataColumn
            Get
                Return Me.column09
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _10Column() As Global.System.Data.DataColumn
            Get
                Return Me.column10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _11Column() As Global.System.Data.DataColumn
            Get
                Return Me.column11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _12Column() As Global.System.Data.DataColumn
            Get
                Return Me.column12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTAL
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As STAT_POPERFOURRow
            Get
                Return CType(Me.Rows(index),STAT_POPERFOURRow)
            End Get
        End Property
        
        Public Event STAT_POPERFOURRowChanging As STAT_POPERFOURRowChangeEventHandler
        
        Public Event STAT_POPERFOURRowChanged As STAT_POPERFOURRowChangeEventHandler
        
        Public Event STAT_POPERFOURRowDeleting As STAT_POPERFOURRowChangeEventHandler
        
        Public Event STAT_POPERFOURRowDeleted As STAT_POPERFOURRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSTAT_POPERFOURRow(ByVal row As STAT_POPERFOURRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSTAT_POPERFOURRow(ByVal VENDOR As String, ByVal _01 As Integer, ByVal _02 As Integer, ByVal _03 As Integer, ByVal _04 As Integer, ByVal _05 As Integer, ByVal _06 As Integer, ByVal _07 As Integer, ByVal _08 As Integer, ByVal _09 As Integer, ByVal _10 As Integer, ByVal _11 As Integer, ByVal _12 As Integer, ByVal TOTAL As Integer) As STAT_POPERFOURRow
            Dim rowSTAT_POPERFOURRow As STAT_POPERFOURRow = CType(Me.NewRow,STAT_POPERFOURRow)
            Dim columnValuesArray() As Object = New Object() {VENDOR, _01, _02, _03, _04, _05, _06, _07, _08, _09, _10, _11, _12, TOTAL}
            rowSTAT_POPERFOURRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSTAT_POPERFOURRow)
            Return rowSTAT_POPERFOURRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As STAT_POPERFOURDataTable = CType(MyBase.Clone,STAT_POPERFOURDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New STAT_POPERFOURDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnVENDOR = MyBase.Columns("VENDOR")
            Me.column01 = MyBase.Columns("01")
            Me.column02 = MyBase.Columns("02")
            Me.column03 = MyBase.Columns("03")
            Me.column04 = MyBase.Columns("04")
            Me.column05 = MyBase.Columns("05")
            Me.column06 = MyBase.Columns("06")
            Me.column07 = MyBase.Columns("07")
            Me.column08 = MyBase.Columns("08")
            Me.column09 = MyBase.Columns("09")
            Me.column10 = MyBase.Columns("10")
            Me.column11 = MyBase.Columns("11")
            Me.column12 = MyBase.Columns("12")
            Me.columnTOTAL = MyBase.Columns("TOTAL")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnVENDOR = New Global.System.Data.DataColumn("VENDOR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVENDOR)
            Me.column01 = New Global.System.Data.DataColumn("01", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.column01.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column01")
            Me.column01.ExtendedProperties.Add("Generator_UserColumnName", "01")
            MyBase.Columns.Add(Me.column01)
            Me.column02 = New Global.System.Data.DataColumn("02", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.column02.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column02")
            Me.column02.ExtendedProperties.Add("Generator_UserColumnName", "02")
            MyBase.Columns.Add(Me.column02)
            Me.column03 = New Global.System.Data.DataColumn("03", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.column03.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column03")
            Me.column03.ExtendedProperties.Add("Generator_UserColumnName", "03")
            MyBase.Columns.Add(Me.column03)
            Me.column04 = New Global.System.Data.DataColumn("04", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.column04.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column04")
            Me.column04.ExtendedProperties.Add("Generator_UserColumnName", "04")
            MyBase.Columns.Add(Me.column04)
            Me.column05 = New Global.System.Data.DataColumn("05", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.column05.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column05")
            Me.column05.ExtendedProperties.Add("Generator_UserColumnName", "05")
            MyBase.Columns.Add(Me.column05)
            Me.column06 = New Global.System.Data.DataColumn("06", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.column06.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column06")
            Me.column06.ExtendedProperties.Add("Generator_UserColumnName", "06")
            MyBase.Columns.Add(Me.column06)
            Me.column07 = New Global.System.Data.DataColumn("07", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.column07.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column07")
            Me.column07.ExtendedProperties.Add("Generator_UserColumnName", "07")
            MyBase.Columns.Add(Me.column07)
            Me.column08 = New Global.System.Data.DataColumn("08", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.column08.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column08")
            Me.column08.ExtendedProperties.Add("Generator_UserColumnName", "08")
            MyBase.Columns.Add(Me.column08)
            Me.column09 = New Global.System.Data.DataColumn("09", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.column09.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column09")
            Me.column09.ExtendedProperties.Add("Generator_UserColumnName", "09")
            MyBase.Columns.Add(Me.column09)
            Me.column10 = New Global.System.Data.DataColumn("10", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.column10.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column10")
            Me.column10.ExtendedProperties.Add("Generator_UserColumnName", "10")
            MyBase.Columns.Add(Me.column10)
            Me.column11 = New Global.System.Data.DataColumn("11", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.column11.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column11")
            Me.column11.ExtendedProperties.Add("Generator_UserColumnName", "11")
            MyBase.Columns.Add(Me.column11)
            Me.column12 = New Global.System.Data.DataColumn("12", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            Me.column12.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column12")
            Me.column12.ExtendedProperties.Add("Generator_UserColumnName", "12")
            MyBase.Columns.Add(Me.column12)
            Me.columnTOTAL = New Global.System.Data.DataColumn("TOTAL", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTAL)
            Me.columnVENDOR.ReadOnly = true
            Me.columnVENDOR.MaxLength = 2003
            Me.column01.ReadOnly = true
            Me.column02.ReadOnly = true
            Me.column03.ReadOnly = true
            Me.column04.ReadOnly = true
            Me.column05.ReadOnly = true
            Me.column06.ReadOnly = true
            Me.column07.ReadOnly = true
            Me.column08.ReadOnly = true
            Me.column09.ReadOnly = true
            Me.column10.ReadOnly = true
            Me.column11.ReadOnly = true
            Me.column12.ReadOnly = true
            Me.columnTOTAL.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSTAT_POPERFOURRow() As STAT_POPERFOURRow
            Return CType(Me.NewRow,STAT_POPERFOURRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New STAT_POPERFOURRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(STAT_POPERFOURRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.STAT_POPERFOURRowChangedEvent) Is Nothing) Then
                RaiseEvent STAT_POPERFOURRowChanged(Me, New STAT_POPERFOURRowChangeEvent(CType(e.Row,STAT_POPERFOURRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.STAT_POPERFOURRowChangingEvent) Is Nothing) Then
                RaiseEvent STAT_POPERFOURRowChanging(Me, New STAT_POPERFOURRowChangeEvent(CType(e.Row,STAT_POPERFOURRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.STAT_POPERFOURRowDeletedEvent) Is Nothing) Then
                RaiseEvent STAT_POPERFOURRowDeleted(Me, New STAT_POPERFOURRowChangeEvent(CType(e.Row,STAT_POPERFOURRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.STAT_POPERFOURRowDeletingEvent) Is Nothing) Then
                RaiseEvent STAT_POPERFOURRowDeleting(Me, New STAT_POPERFOURRowChangeEvent(CType(e.Row,STAT_POPERFOURRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSTAT_POPERFOURRow(ByVal row As STAT_POPERFOURRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As DTS_POPerVendor = New DTS_POPerVendor
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "STAT_POPERFOURDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Partial Public Class STAT_POPERFOURRow
        Inherits Global.System.Data.DataRow
        
        Private tableSTAT_POPERFOUR As STAT_POPERFOURDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSTAT_POPERFOUR = CType(Me.Table,STAT_POPERFOURDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDOR() As String
            Get
                Try 
                    Return CType(Me(Me.tableSTAT_POPERFOUR.VENDORColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'VENDOR' dans la table 'STAT_POPERFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSTAT_POPERFOUR.VENDORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _01() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSTAT_POPERFOUR._01Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne '01' dans la table 'STAT_POPERFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSTAT_POPERFOUR._01Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _02() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSTAT_POPERFOUR._02Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne '02' dans la table 'STAT_POPERFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSTAT_POPERFOUR._02Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _03() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSTAT_POPERFOUR._03Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne '03' dans la table 'STAT_POPERFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSTAT_POPERFOUR._03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _04() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSTAT_POPERFOUR._04Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne '04' dans la table 'STAT_POPERFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSTAT_POPERFOUR._04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _05() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSTAT_POPERFOUR._05Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne '05' dans la table 'STAT_POPERFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSTAT_POPERFOUR._05Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _06() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSTAT_POPERFOUR._06Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne '06' dans la table 'STAT_POPERFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSTAT_POPERFOUR._06Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _07() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSTAT_POPERFOUR._07Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne '07' dans la table 'STAT_POPERFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSTAT_POPERFOUR._07Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _08() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSTAT_POPERFOUR._08Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne '08' dans la table 'STAT_POPERFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSTAT_POPERFOUR._08Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _09() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSTAT_POPERFOUR._09Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne '09' dans la table 'STAT_POPERFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSTAT_POPERFOUR._09Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _10() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSTAT_POPERFOUR._10Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne '10' dans la table 'STAT_POPERFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSTAT_POPERFOUR._10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _11() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSTAT_POPERFOUR._11Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne '11' dans la table 'STAT_POPERFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSTAT_POPERFOUR._11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _12() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSTAT_POPERFOUR._12Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne '12' dans la table 'STAT_POPERFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSTAT_POPERFOUR._12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTAL() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSTAT_POPERFOUR.TOTALColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TOTAL' dans la table 'STAT_POPERFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSTAT_POPERFOUR.TOTALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDORNull() As Boolean
            Return Me.IsNull(Me.tableSTAT_POPERFOUR.VENDORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDORNull()
            Me(Me.tableSTAT_POPERFOUR.VENDORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_01Null() As Boolean
            Return Me.IsNull(Me.tableSTAT_POPERFOUR._01Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_01Null()
            Me(Me.tableSTAT_POPERFOUR._01Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_02Null() As Boolean
            Return Me.IsNull(Me.tableSTAT_POPERFOUR._02Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_02Null()
            Me(Me.tableSTAT_POPERFOUR._02Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_03Null() As Boolean
            Return Me.IsNull(Me.tableSTAT_POPERFOUR._03Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_03Null()
            Me(Me.tableSTAT_POPERFOUR._03Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_04Null() As Boolean
            Return Me.IsNull(Me.tableSTAT_POPERFOUR._04Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_04Null()
            Me(Me.tableSTAT_POPERFOUR._04Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_05Null() As Boolean
            Return Me.IsNull(Me.tableSTAT_POPERFOUR._05Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_05Null()
            Me(Me.tableSTAT_POPERFOUR._05Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_06Null() As Boolean
            Return Me.IsNull(Me.tableSTAT_POPERFOUR._06Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_06Null()
            Me(Me.tableSTAT_POPERFOUR._06Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_07Null() As Boolean
            Return Me.IsNull(Me.tableSTAT_POPERFOUR._07Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_07Null()
            Me(Me.tableSTAT_POPERFOUR._07Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_08Null() As Boolean
            Return Me.IsNull(Me.tableSTAT_POPERFOUR._08Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_08Null()
            Me(Me.tableSTAT_POPERFOUR._08Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_09Null() As Boolean
            Return Me.IsNull(Me.tableSTAT_POPERFOUR._09Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_09Null()
            Me(Me.tableSTAT_POPERFOUR._09Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_10Null() As Boolean
            Return Me.IsNull(Me.tableSTAT_POPERFOUR._10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_10Null()
            Me(Me.tableSTAT_POPERFOUR._10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_11Null() As Boolean
            Return Me.IsNull(Me.tableSTAT_POPERFOUR._11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_11Null()
            Me(Me.tableSTAT_POPERFOUR._11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_12Null() As Boolean
            Return Me.IsNull(Me.tableSTAT_POPERFOUR._12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_12Null()
            Me(Me.tableSTAT_POPERFOUR._12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALNull() As Boolean
            Return Me.IsNull(Me.tableSTAT_POPERFOUR.TOTALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALNull()
            Me(Me.tableSTAT_POPERFOUR.TOTALColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class STAT_POPERFOURRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As STAT_POPERFOURRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As STAT_POPERFOURRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As STAT_POPERFOURRow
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
