'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DTS_Exc_RFDN_CMDFOUR"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class DTS_Exc_RFDN_CMDFOUR
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_ As TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_DataTable
    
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
            If (Not (ds.Tables("TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_DataTable(ds.Tables("TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ")))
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
    Public ReadOnly Property TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_() As TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_DataTable
        Get
            Return Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_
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
        Dim cln As DTS_Exc_RFDN_CMDFOUR = CType(MyBase.Clone,DTS_Exc_RFDN_CMDFOUR)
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
            If (Not (ds.Tables("TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_DataTable(ds.Tables("TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ")))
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
        Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_ = CType(MyBase.Tables("TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR "),TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_DataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_) Is Nothing) Then
                Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DTS_Exc_RFDN_CMDFOUR"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DTS_Exc_RFDNèCMDFOUR.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_ = New TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_DataTable()
        MyBase.Tables.Add(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_() As Boolean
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
        Dim ds As DTS_Exc_RFDN_CMDFOUR = New DTS_Exc_RFDN_CMDFOUR()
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
    
    Public Delegate Sub TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_RowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_RowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_DataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnidexc_cmdfour As Global.System.Data.DataColumn
        
        Private columnIDRECE As Global.System.Data.DataColumn
        
        Private columnIDEXP As Global.System.Data.DataColumn
        
        Private columnIDLGNE As Global.System.Data.DataColumn
        
        Private columnIDLGNS As Global.System.Data.DataColumn
        
        Private columnIDCOND As Global.System.Data.DataColumn
        
        Private columnRF As Global.System.Data.DataColumn
        
        Private columnNUMDOC As Global.System.Data.DataColumn
        
        Private columnTYPE As Global.System.Data.DataColumn
        
        Private columnQTE As Global.System.Data.DataColumn
        
        Private columnSN As Global.System.Data.DataColumn
        
        Private columnBN As Global.System.Data.DataColumn
        
        Private columnAWB As Global.System.Data.DataColumn
        
        Private columnFORWARDINGAGENT As Global.System.Data.DataColumn
        
        Private columnIMPORTEXPORTDOC As Global.System.Data.DataColumn
        
        Private columnCOND As Global.System.Data.DataColumn
        
        Private columnamdt As Global.System.Data.DataColumn
        
        Private columncsn As Global.System.Data.DataColumn
        
        Private columntsn As Global.System.Data.DataColumn
        
        Private columncso As Global.System.Data.DataColumn
        
        Private columntso As Global.System.Data.DataColumn
        
        Private columnDATE As Global.System.Data.DataColumn
        
        Private columnINTERNALNUMBER As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR "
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
        Public ReadOnly Property idexc_cmdfourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidexc_cmdfour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDRECEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDRECE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDEXPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDEXP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDLGNEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDLGNE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDLGNSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDLGNS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCONDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCOND
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUMDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMDOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTYPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AWBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAWB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FORWARDINGAGENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFORWARDINGAGENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IMPORTEXPORTDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTEXPORTDOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CONDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOND
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property amdtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnamdt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property csnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncsn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tsnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntsn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property csoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncso
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property tsoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntso
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property INTERNALNUMBERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnINTERNALNUMBER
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row
            Get
                Return CType(Me.Rows(index),TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row)
            End Get
        End Property
        
        Public Event TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_RowChanging As TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_RowChangeEventHandler
        
        Public Event TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_RowChanged As TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_RowChangeEventHandler
        
        Public Event TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_RowDeleting As TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_RowChangeEventHandler
        
        Public Event TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_RowDeleted As TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_RowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row(ByVal row As TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row( _
                    ByVal idexc_cmdfour As Integer,  _
                    ByVal IDRECE As Integer,  _
                    ByVal IDEXP As Integer,  _
                    ByVal IDLGNE As Integer,  _
                    ByVal IDLGNS As Integer,  _
                    ByVal IDCOND As Integer,  _
                    ByVal RF As Integer,  _
                    ByVal NUMDOC As String,  _
                    ByVal TYPE As String,  _
                    ByVal QTE As Integer,  _
                    ByVal SN As String,  _
                    ByVal BN As String,  _
                    ByVal AWB As String,  _
                    ByVal FORWARDINGAGENT As String,  _
                    ByVal IMPORTEXPORTDOC As String,  _
                    ByVal COND As String,  _
                    ByVal amdt As String,  _
                    ByVal csn As Integer,  _
                    ByVal tsn As Integer,  _
                    ByVal cso As Integer,  _
                    ByVal tso As Integer,  _
                    ByVal _DATE As Date,  _
                    ByVal INTERNALNUMBER As String) As TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row
            Dim rowTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row As TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row = CType(Me.NewRow,TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row)
            Dim columnValuesArray() As Object = New Object() {idexc_cmdfour, IDRECE, IDEXP, IDLGNE, IDLGNS, IDCOND, RF, NUMDOC, TYPE, QTE, SN, BN, AWB, FORWARDINGAGENT, IMPORTEXPORTDOC, COND, amdt, csn, tsn, cso, tso, _DATE, INTERNALNUMBER}
            rowTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row)
            Return rowTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_DataTable = CType(MyBase.Clone,TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_DataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_DataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidexc_cmdfour = MyBase.Columns("idexc_cmdfour")
            Me.columnIDRECE = MyBase.Columns("IDRECE")
            Me.columnIDEXP = MyBase.Columns("IDEXP")
            Me.columnIDLGNE = MyBase.Columns("IDLGNE")
            Me.columnIDLGNS = MyBase.Columns("IDLGNS")
            Me.columnIDCOND = MyBase.Columns("IDCOND")
            Me.columnRF = MyBase.Columns("RF")
            Me.columnNUMDOC = MyBase.Columns("NUMDOC")
            Me.columnTYPE = MyBase.Columns("TYPE")
            Me.columnQTE = MyBase.Columns("QTE")
            Me.columnSN = MyBase.Columns("SN")
            Me.columnBN = MyBase.Columns("BN")
            Me.columnAWB = MyBase.Columns("AWB")
            Me.columnFORWARDINGAGENT = MyBase.Columns("FORWARDINGAGENT")
            Me.columnIMPORTEXPORTDOC = MyBase.Columns("IMPORTEXPORTDOC")
            Me.columnCOND = MyBase.Columns("COND")
            Me.columnamdt = MyBase.Columns("amdt")
            Me.columncsn = MyBase.Columns("csn")
            Me.columntsn = MyBase.Columns("tsn")
            Me.columncso = MyBase.Columns("cso")
            Me.columntso = MyBase.Columns("tso")
            Me.columnDATE = MyBase.Columns("DATE")
            Me.columnINTERNALNUMBER = MyBase.Columns("INTERNALNUMBER")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidexc_cmdfour = New Global.System.Data.DataColumn("idexc_cmdfour", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidexc_cmdfour)
            Me.columnIDRECE = New Global.System.Data.DataColumn("IDRECE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDRECE)
            Me.columnIDEXP = New Global.System.Data.DataColumn("IDEXP", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDEXP)
            Me.columnIDLGNE = New Global.System.Data.DataColumn("IDLGNE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDLGNE)
            Me.columnIDLGNS = New Global.System.Data.DataColumn("IDLGNS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDLGNS)
            Me.columnIDCOND = New Global.System.Data.DataColumn("IDCOND", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCOND)
            Me.columnRF = New Global.System.Data.DataColumn("RF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRF)
            Me.columnNUMDOC = New Global.System.Data.DataColumn("NUMDOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMDOC)
            Me.columnTYPE = New Global.System.Data.DataColumn("TYPE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTYPE)
            Me.columnQTE = New Global.System.Data.DataColumn("QTE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTE)
            Me.columnSN = New Global.System.Data.DataColumn("SN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSN)
            Me.columnBN = New Global.System.Data.DataColumn("BN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBN)
            Me.columnAWB = New Global.System.Data.DataColumn("AWB", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAWB)
            Me.columnFORWARDINGAGENT = New Global.System.Data.DataColumn("FORWARDINGAGENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFORWARDINGAGENT)
            Me.columnIMPORTEXPORTDOC = New Global.System.Data.DataColumn("IMPORTEXPORTDOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTEXPORTDOC)
            Me.columnCOND = New Global.System.Data.DataColumn("COND", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOND)
            Me.columnamdt = New Global.System.Data.DataColumn("amdt", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnamdt)
            Me.columncsn = New Global.System.Data.DataColumn("csn", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncsn)
            Me.columntsn = New Global.System.Data.DataColumn("tsn", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntsn)
            Me.columncso = New Global.System.Data.DataColumn("cso", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncso)
            Me.columntso = New Global.System.Data.DataColumn("tso", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntso)
            Me.columnDATE = New Global.System.Data.DataColumn("DATE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.columnDATE.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "DATEColumn")
            Me.columnDATE.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnDATE")
            Me.columnDATE.ExtendedProperties.Add("Generator_UserColumnName", "DATE")
            MyBase.Columns.Add(Me.columnDATE)
            Me.columnINTERNALNUMBER = New Global.System.Data.DataColumn("INTERNALNUMBER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINTERNALNUMBER)
            Me.columnidexc_cmdfour.Caption = "idrep_cmdfour"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row() As TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row
            Return CType(Me.NewRow,TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_RowChanged(Me, New TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_RowChangeEvent(CType(e.Row,TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_RowChanging(Me, New TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_RowChangeEvent(CType(e.Row,TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_RowDeleted(Me, New TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_RowChangeEvent(CType(e.Row,TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_RowDeleting(Me, New TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_RowChangeEvent(CType(e.Row,TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row(ByVal row As TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_Exc_RFDN_CMDFOUR = New DTS_Exc_RFDN_CMDFOUR()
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
            attribute2.FixedValue = "TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_DataTable"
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
    Public Class TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_ As TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_ = CType(Me.Table,TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_DataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idexc_cmdfour() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.idexc_cmdfourColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idexc_cmdfour' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.idexc_cmdfourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDRECE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDRECEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDRECE' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDRECEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDEXP() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDEXPColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDEXP' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDEXPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDLGNE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDLGNEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDLGNE' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDLGNEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDLGNS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDLGNSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDLGNS' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDLGNSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCOND() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDCONDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCOND' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDCONDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RF() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.RFColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'RF' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.RFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMDOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.NUMDOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NUMDOC' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.NUMDOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TYPE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.TYPEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TYPE' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.TYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.QTEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTE' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.QTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.SNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SN' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.SNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.BNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'BN' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.BNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AWB() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.AWBColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'AWB' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.AWBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FORWARDINGAGENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.FORWARDINGAGENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FORWARDINGAGENT' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.FORWARDINGAGENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IMPORTEXPORTDOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IMPORTEXPORTDOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IMPORTEXPORTDOC' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IMPORTEXPORTDOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COND() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.CONDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COND' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.CONDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property amdt() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.amdtColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'amdt' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.amdtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property csn() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.csnColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'csn' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.csnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tsn() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.tsnColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'tsn' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.tsnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cso() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.csoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'cso' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.csoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tso() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.tsoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'tso' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.tsoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _DATE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.DATEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATE' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.DATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property INTERNALNUMBER() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.INTERNALNUMBERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'INTERNALNUMBER' dans la table 'TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.INTERNALNUMBERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidexc_cmdfourNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.idexc_cmdfourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidexc_cmdfourNull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.idexc_cmdfourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDRECENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDRECEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDRECENull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDRECEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDEXPNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDEXPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDEXPNull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDEXPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDLGNENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDLGNEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDLGNENull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDLGNEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDLGNSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDLGNSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDLGNSNull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDLGNSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCONDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDCONDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCONDNull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IDCONDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRFNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.RFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRFNull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.RFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.NUMDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMDOCNull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.NUMDOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTYPENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.TYPEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTYPENull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.TYPEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.QTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTENull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.QTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.SNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSNNull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.SNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.BNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBNNull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.BNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAWBNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.AWBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAWBNull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.AWBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFORWARDINGAGENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.FORWARDINGAGENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFORWARDINGAGENTNull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.FORWARDINGAGENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIMPORTEXPORTDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IMPORTEXPORTDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIMPORTEXPORTDOCNull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.IMPORTEXPORTDOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.CONDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONDNull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.CONDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsamdtNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.amdtColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetamdtNull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.amdtColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscsnNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.csnColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcsnNull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.csnColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstsnNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.tsnColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettsnNull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.tsnColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscsoNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.csoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcsoNull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.csoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstsoNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.tsoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettsoNull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.tsoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_DATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.DATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_DATENull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.DATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsINTERNALNUMBERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.INTERNALNUMBERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetINTERNALNUMBERNull()
            Me(Me.tableTBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_.INTERNALNUMBERColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_RowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_VEXC_RFDN_CMDCLIENT_PLUS_CMDFOUR_Row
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
