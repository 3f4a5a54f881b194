'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DTS_Bordereau_print"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class DTS_Bordereau_print
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_INFOSSITE_PRINT As TBL_INFOSSITE_PRINTDataTable
    
    Private tableTBL_VCOORD_OUTLET_FOR_PRINT As TBL_VCOORD_OUTLET_FOR_PRINTDataTable
    
    Private tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT As TBL_VCMDCLIENT_DELIVERYADRESS_PRINTDataTable
    
    Private tableTBL_VLGNS_PRINT As TBL_VLGNS_PRINTDataTable
    
    Private tableTBL_VEXP_PRINT As TBL_VEXP_PRINTDataTable
    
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
            If (Not (ds.Tables("TBL_INFOSSITE_PRINT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_INFOSSITE_PRINTDataTable(ds.Tables("TBL_INFOSSITE_PRINT")))
            End If
            If (Not (ds.Tables("TBL_VCOORD_OUTLET_FOR_PRINT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VCOORD_OUTLET_FOR_PRINTDataTable(ds.Tables("TBL_VCOORD_OUTLET_FOR_PRINT")))
            End If
            If (Not (ds.Tables("TBL_VCMDCLIENT_DELIVERYADRESS_PRINT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VCMDCLIENT_DELIVERYADRESS_PRINTDataTable(ds.Tables("TBL_VCMDCLIENT_DELIVERYADRESS_PRINT")))
            End If
            If (Not (ds.Tables("TBL_VLGNS_PRINT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VLGNS_PRINTDataTable(ds.Tables("TBL_VLGNS_PRINT")))
            End If
            If (Not (ds.Tables("TBL_VEXP_PRINT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VEXP_PRINTDataTable(ds.Tables("TBL_VEXP_PRINT")))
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
    Public ReadOnly Property TBL_INFOSSITE_PRINT() As TBL_INFOSSITE_PRINTDataTable
        Get
            Return Me.tableTBL_INFOSSITE_PRINT
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_VCOORD_OUTLET_FOR_PRINT() As TBL_VCOORD_OUTLET_FOR_PRINTDataTable
        Get
            Return Me.tableTBL_VCOORD_OUTLET_FOR_PRINT
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_VCMDCLIENT_DELIVERYADRESS_PRINT() As TBL_VCMDCLIENT_DELIVERYADRESS_PRINTDataTable
        Get
            Return Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_VLGNS_PRINT() As TBL_VLGNS_PRINTDataTable
        Get
            Return Me.tableTBL_VLGNS_PRINT
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_VEXP_PRINT() As TBL_VEXP_PRINTDataTable
        Get
            Return Me.tableTBL_VEXP_PRINT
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
        Dim cln As DTS_Bordereau_print = CType(MyBase.Clone,DTS_Bordereau_print)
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
            If (Not (ds.Tables("TBL_INFOSSITE_PRINT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_INFOSSITE_PRINTDataTable(ds.Tables("TBL_INFOSSITE_PRINT")))
            End If
            If (Not (ds.Tables("TBL_VCOORD_OUTLET_FOR_PRINT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VCOORD_OUTLET_FOR_PRINTDataTable(ds.Tables("TBL_VCOORD_OUTLET_FOR_PRINT")))
            End If
            If (Not (ds.Tables("TBL_VCMDCLIENT_DELIVERYADRESS_PRINT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VCMDCLIENT_DELIVERYADRESS_PRINTDataTable(ds.Tables("TBL_VCMDCLIENT_DELIVERYADRESS_PRINT")))
            End If
            If (Not (ds.Tables("TBL_VLGNS_PRINT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VLGNS_PRINTDataTable(ds.Tables("TBL_VLGNS_PRINT")))
            End If
            If (Not (ds.Tables("TBL_VEXP_PRINT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VEXP_PRINTDataTable(ds.Tables("TBL_VEXP_PRINT")))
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
        Me.tableTBL_INFOSSITE_PRINT = CType(MyBase.Tables("TBL_INFOSSITE_PRINT"),TBL_INFOSSITE_PRINTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_INFOSSITE_PRINT) Is Nothing) Then
                Me.tableTBL_INFOSSITE_PRINT.InitVars
            End If
        End If
        Me.tableTBL_VCOORD_OUTLET_FOR_PRINT = CType(MyBase.Tables("TBL_VCOORD_OUTLET_FOR_PRINT"),TBL_VCOORD_OUTLET_FOR_PRINTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_VCOORD_OUTLET_FOR_PRINT) Is Nothing) Then
                Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.InitVars
            End If
        End If
        Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT = CType(MyBase.Tables("TBL_VCMDCLIENT_DELIVERYADRESS_PRINT"),TBL_VCMDCLIENT_DELIVERYADRESS_PRINTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT) Is Nothing) Then
                Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.InitVars
            End If
        End If
        Me.tableTBL_VLGNS_PRINT = CType(MyBase.Tables("TBL_VLGNS_PRINT"),TBL_VLGNS_PRINTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_VLGNS_PRINT) Is Nothing) Then
                Me.tableTBL_VLGNS_PRINT.InitVars
            End If
        End If
        Me.tableTBL_VEXP_PRINT = CType(MyBase.Tables("TBL_VEXP_PRINT"),TBL_VEXP_PRINTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_VEXP_PRINT) Is Nothing) Then
                Me.tableTBL_VEXP_PRINT.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DTS_Bordereau_print"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DTS_Bordereau_print.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_INFOSSITE_PRINT = New TBL_INFOSSITE_PRINTDataTable()
        MyBase.Tables.Add(Me.tableTBL_INFOSSITE_PRINT)
        Me.tableTBL_VCOORD_OUTLET_FOR_PRINT = New TBL_VCOORD_OUTLET_FOR_PRINTDataTable()
        MyBase.Tables.Add(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT)
        Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT = New TBL_VCMDCLIENT_DELIVERYADRESS_PRINTDataTable()
        MyBase.Tables.Add(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT)
        Me.tableTBL_VLGNS_PRINT = New TBL_VLGNS_PRINTDataTable()
        MyBase.Tables.Add(Me.tableTBL_VLGNS_PRINT)
        Me.tableTBL_VEXP_PRINT = New TBL_VEXP_PRINTDataTable()
        MyBase.Tables.Add(Me.tableTBL_VEXP_PRINT)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_INFOSSITE_PRINT() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_VCOORD_OUTLET_FOR_PRINT() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_VCMDCLIENT_DELIVERYADRESS_PRINT() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_VLGNS_PRINT() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_VEXP_PRINT() As Boolean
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
        Dim ds As DTS_Bordereau_print = New DTS_Bordereau_print()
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
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TBL_INFOSSITE_PRINTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnCAPITAL As Global.System.Data.DataColumn
        
        Private columnVAT As Global.System.Data.DataColumn
        
        Private columnSIRET As Global.System.Data.DataColumn
        
        Private columnMANDATAIRE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_INFOSSITE_PRINT"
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
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CAPITALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCAPITAL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VATColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVAT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SIRETColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSIRET
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MANDATAIREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMANDATAIRE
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_INFOSSITE_PRINTRow
            Get
                Return CType(Me.Rows(index),TBL_INFOSSITE_PRINTRow)
            End Get
        End Property
        
        Public Event TBL_INFOSSITE_PRINTRowChanging As TBL_INFOSSITE_PRINTRowChangeEventHandler
        
        Public Event TBL_INFOSSITE_PRINTRowChanged As TBL_INFOSSITE_PRINTRowChangeEventHandler
        
        Public Event TBL_INFOSSITE_PRINTRowDeleting As TBL_INFOSSITE_PRINTRowChangeEventHandler
        
        Public Event TBL_INFOSSITE_PRINTRowDeleted As TBL_INFOSSITE_PRINTRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_INFOSSITE_PRINTRow(ByVal row As TBL_INFOSSITE_PRINTRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_INFOSSITE_PRINTRow(ByVal ID As Integer, ByVal CAPITAL As String, ByVal VAT As String, ByVal SIRET As String, ByVal MANDATAIRE As String) As TBL_INFOSSITE_PRINTRow
            Dim rowTBL_INFOSSITE_PRINTRow As TBL_INFOSSITE_PRINTRow = CType(Me.NewRow,TBL_INFOSSITE_PRINTRow)
            Dim columnValuesArray() As Object = New Object() {ID, CAPITAL, VAT, SIRET, MANDATAIRE}
            rowTBL_INFOSSITE_PRINTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_INFOSSITE_PRINTRow)
            Return rowTBL_INFOSSITE_PRINTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_INFOSSITE_PRINTDataTable = CType(MyBase.Clone,TBL_INFOSSITE_PRINTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_INFOSSITE_PRINTDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnCAPITAL = MyBase.Columns("CAPITAL")
            Me.columnVAT = MyBase.Columns("VAT")
            Me.columnSIRET = MyBase.Columns("SIRET")
            Me.columnMANDATAIRE = MyBase.Columns("MANDATAIRE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnCAPITAL = New Global.System.Data.DataColumn("CAPITAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCAPITAL)
            Me.columnVAT = New Global.System.Data.DataColumn("VAT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVAT)
            Me.columnSIRET = New Global.System.Data.DataColumn("SIRET", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSIRET)
            Me.columnMANDATAIRE = New Global.System.Data.DataColumn("MANDATAIRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMANDATAIRE)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_INFOSSITE_PRINTRow() As TBL_INFOSSITE_PRINTRow
            Return CType(Me.NewRow,TBL_INFOSSITE_PRINTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_INFOSSITE_PRINTRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_INFOSSITE_PRINTRow)
        End Function
        
    End Class
    
End Class
