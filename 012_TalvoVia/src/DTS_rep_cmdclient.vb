' Defines an in-memory DataSet with one typed table of 30 columns, plus nested typed row and
' row-event classes, so callers read and write order data through named properties instead of
' column strings. The public constructor calls InitClass, which creates the table, and the table's
' own InitClass creates its columns. Whenever the table or its columns are rebuilt by cloning,
' binary or XML deserialization, or removal from the Tables collection, InitVars re-reads the
' cached table and column fields by name. Row getters turn DBNull into StrongTypingException,
' except BANETTE and BANETTEDESCRIPTION, which return Nothing. With Option Strict Off, the CType
' casts and property setters convert values at run time, not at compile time.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(True),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DTS_rep_cmdclient"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class DTS_rep_cmdclient
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the single typed table held in MyBase.Tables. InitClass sets it and
    ''' InitVars refreshes it by looking the table up by name. After the table is removed from the
    ''' collection, SchemaChanged runs InitVars, the lookup finds nothing, and the field and the
    ''' TBL_REP_CMDCLIENT property become Nothing.
    ''' </summary>
    Private tableTBL_REP_CMDCLIENT As TBL_REP_CMDCLIENTDataTable
    
    ''' <summary>
    ''' Backing store for the SchemaSerializationMode override. It starts as IncludeSchema,
    ''' InitClass sets it to IncludeSchema again, and Clone copies it to the copy, so every instance
    ''' built here begins by carrying its schema with its serialized data.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket InitClass, so the dataset name, settings and table
        ' addition are applied as one initialization step.
        Me.BeginInit
        Me.InitClass
        ' A single delegate instance serves both collections, so any removal of a table or a
        ' relation triggers the same rebinding through InitVars.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        ' In the binary case the base has already rebuilt the tables, so only the dataset-level
        ' table field is re-read. InitVars(False) skips the table's own column rebinding, and the
        ' method returns before the XML-schema path below runs.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema text stored with the serialized data. Both branches below parse it with an
        ' XmlTextReader over a StringReader, so no file or network access is involved.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' For IncludeSchema, the schema is parsed into a scratch DataSet first. A typed table
        ' shell is then added under the same name, the dataset-level settings are copied, and
        ' Merge with MissingSchemaAction.Add creates the scratch table's columns inside the typed
        ' shell, because Merge matches tables by name. Any other tables in the schema are added as
        ' plain tables.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' The typed shell is only added when the schema contains a table with this exact name.
            ' If it does not, Merge still brings in whatever tables exist, and InitVars later
            ' leaves the typed field as Nothing.
            If (Not (ds.Tables("TBL_REP_CMDCLIENT")) Is Nothing) Then
                ' The shell constructor copies only table-level settings, not columns. The columns
                ' arrive through the Merge call a few steps later.
                MyBase.Tables.Add(New TBL_REP_CMDCLIENTDataTable(ds.Tables("TBL_REP_CMDCLIENT")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges False lets the scratch DataSet's incoming values take priority in
            ' the merge. MissingSchemaAction.Add is what fills the empty typed shell with its
            ' columns.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' Must run after Merge. InitVars finds columns by name, so called earlier it would set
            ' every column field of the typed table to Nothing.
            Me.InitVars
        Else
            ' For ExcludeSchema the schema text is read straight into this instance, without the
            ' scratch DataSet and the typed shell step.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Loads the serialized rows into the tables defined above. It must follow the schema
        ' steps, because rows need their columns to exist.
        Me.GetSerializationData(info, context)
        ' Handlers are attached last, matching the public constructor, so none of the table
        ' additions or merges above reach SchemaChanged.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Typed access to the single table. It returns the cached field, so it reflects the last
    ''' InitVars or InitClass run and is Nothing after the table has been removed from Tables.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_REP_CMDCLIENT() As TBL_REP_CMDCLIENTDataTable
        Get
            Return Me.tableTBL_REP_CMDCLIENT
        End Get
    End Property
    
    ''' <summary>
    ''' Plain get/set over the backing field. Clone reads it to carry the mode over, and InitClass
    ''' sets it to IncludeSchema during construction.
    ''' </summary>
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
    
    ''' <summary>
    ''' Shadows the base property with the same collection, unchanged. It exists to mark Tables
    ''' hidden from designer serialization, since the typed table property already exposes the
    ''' content.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Same purpose as the Tables shadow: it returns the base Relations collection unchanged and
    ''' hides it from designer serialization. This schema declares no relations.
    ''' </summary>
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
        Dim cln As DTS_rep_cmdclient = CType(MyBase.Clone,DTS_rep_cmdclient)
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
            ' Reset clears the table built by the constructor first. Without it, adding a second
            ' table named TBL_REP_CMDCLIENT below would clash with the existing one in the same
            ' namespace.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' Reads schema and rows from the caller's reader into the scratch DataSet. The typed
            ' shell below takes its table-level settings from the result.
            ds.ReadXml(reader)
            If (Not (ds.Tables("TBL_REP_CMDCLIENT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_REP_CMDCLIENTDataTable(ds.Tables("TBL_REP_CMDCLIENT")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' Binds the table field and its column fields to the merged objects. Before this point
            ' they still refer to whatever existed before Reset.
            Me.InitVars
        Else
            Me.ReadXml(reader)
            ' ReadXml can add or replace tables and columns, so the cached fields are re-read here
            ' as well.
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinding is required. After WriteXmlSchema the position sits at the end of the data,
        ' and reading from there would find no schema text.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableTBL_REP_CMDCLIENT = CType(MyBase.Tables("TBL_REP_CMDCLIENT"),TBL_REP_CMDCLIENTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_REP_CMDCLIENT) Is Nothing) Then
                Me.tableTBL_REP_CMDCLIENT.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DTS_rep_cmdclient"
        Me.Prefix = ""
        ' EnforceConstraints True only enforces constraints that exist. The table declares none in
        ' InitClass, so this does not reject rows by itself.
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_REP_CMDCLIENT = New TBL_REP_CMDCLIENTDataTable()
        MyBase.Tables.Add(Me.tableTBL_REP_CMDCLIENT)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_REP_CMDCLIENT() As Boolean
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
        ' A throwaway instance, used only to read the namespace and to produce the schema through
        ' GetSchemaSerializable.
        Dim ds As DTS_rep_cmdclient = New DTS_rep_cmdclient()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Deduplication step. When the set already holds schemas for this target namespace, each
        ' one is serialized into s2 and compared with this schema's bytes in s1. For example, if
        ' s1 holds 500 bytes and a candidate serializes to 480, the byte loop is skipped and the
        ' next candidate is tried. If no candidate leads to the early Return, execution falls
        ' through to xs.Add.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' s2 is reused for every candidate. Truncating it first keeps a longer earlier
                    ' schema's bytes from lingering past the new data and distorting the length
                    ' check.
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        ' Both streams are rewound before the byte comparison, because Write left
                        ' them positioned at their ends.
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' Reads one byte from each stream per pass and stops at the first pair
                        ' that differs. The Return below only happens when s1 has been read to its
                        ' end.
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
        ' Registers this dataset's schema in the caller's set when no matching one was found.
        ' Adding a schema whose target namespace is already present with different content is left
        ' to XmlSchemaSet to accept or reject.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Signature shared by the four typed row events. The event argument carries the typed row and
    ''' the base DataRowAction.
    ''' </summary>
    Public Delegate Sub TBL_REP_CMDCLIENTRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_REP_CMDCLIENTRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class TBL_REP_CMDCLIENTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' The column fields below cache DataColumn references, so the row properties avoid looking
        ''' columns up by name on every access. InitClass sets them when the columns are created,
        ''' and InitVars re-reads them after the columns have been rebuilt elsewhere.
        ''' </summary>
        Private columnID As Global.System.Data.DataColumn
        
        Private columnIDCRITICITE As Global.System.Data.DataColumn
        
        Private columnIDCLIENT As Global.System.Data.DataColumn
        
        Private columnIDSITE As Global.System.Data.DataColumn
        
        Private columnIDSTATUT As Global.System.Data.DataColumn
        
        Private columnIDNUMDOC As Global.System.Data.DataColumn
        
        Private columnIDUSER_STATUT As Global.System.Data.DataColumn
        
        Private columnIDMODEPAIEMENT As Global.System.Data.DataColumn
        
        Private columnIDDELAISPAIEMENT As Global.System.Data.DataColumn
        
        Private columnIDTVA As Global.System.Data.DataColumn
        
        Private columnIDDEVISE As Global.System.Data.DataColumn
        
        Private columnIDBANETTE As Global.System.Data.DataColumn
        
        Private columnIDFORMAT As Global.System.Data.DataColumn
        
        Private columnCOMMENTAIRE As Global.System.Data.DataColumn
        
        Private columnREFCLIENT As Global.System.Data.DataColumn
        
        Private columnDATECMD As Global.System.Data.DataColumn
        
        Private columnDATERECEPTIONCMD As Global.System.Data.DataColumn
        
        Private columnNUMDOC As Global.System.Data.DataColumn
        
        Private columnUSER_DOC As Global.System.Data.DataColumn
        
        Private columnCRITICITE As Global.System.Data.DataColumn
        
        Private columnSTATUT As Global.System.Data.DataColumn
        
        Private columnUSER_STATUT As Global.System.Data.DataColumn
        
        Private columnBANETTE As Global.System.Data.DataColumn
        
        Private columnBANETTEDESCRIPTION As Global.System.Data.DataColumn
        
        Private columnIDCHOIXCLIENT As Global.System.Data.DataColumn
        
        Private columnIDUSER_DOC As Global.System.Data.DataColumn
        
        Private columnQUOTE As Global.System.Data.DataColumn
        
        Private columnCUST_ACKNOWLEDGMENT As Global.System.Data.DataColumn
        
        Private columnDSToRepairShop As Global.System.Data.DataColumn
        
        Private columnDSToCustomer As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_REP_CMDCLIENT"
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
            ' Locales are compared through their culture-name strings. For example, a template
            ' table with fr-FR inside a DataSet with en-US gets fr-FR, while equal names leave
            ' Locale unset.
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
        
        ''' <summary>
        ''' Each column property returns its cached field. It is Nothing before InitClass or
        ''' InitVars has run, or when the rebuilt table has no column of that name, so the row
        ''' property that uses it fails in that case.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCRITICITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCRITICITE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCLIENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDSITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDSITE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDSTATUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDSTATUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDNUMDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDNUMDOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDUSER_STATUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDUSER_STATUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDMODEPAIEMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDMODEPAIEMENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDDELAISPAIEMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDELAISPAIEMENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDTVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDTVA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDDEVISEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDEVISE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDBANETTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDBANETTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDFORMATColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDFORMAT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COMMENTAIREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMMENTAIRE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REFCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREFCLIENT
            End Get
        End Property
        
        ''' <summary>
        ''' Date column accessor. The row's DATECMD getter uses this column together with a CType to
        ''' Date.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATECMDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATECMD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATERECEPTIONCMDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATERECEPTIONCMD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUMDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMDOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property USER_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSER_DOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CRITICITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCRITICITE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property STATUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTATUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property USER_STATUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSER_STATUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BANETTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBANETTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BANETTEDESCRIPTIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBANETTEDESCRIPTION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCHOIXCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCHOIXCLIENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDUSER_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDUSER_DOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QUOTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQUOTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CUST_ACKNOWLEDGMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUST_ACKNOWLEDGMENT
            End Get
        End Property
        
        ''' <summary>
        ''' Boolean column accessor. Its column gets DefaultValue False in InitClass, unlike most
        ''' columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DSToRepairShopColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDSToRepairShop
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DSToCustomerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDSToCustomer
            End Get
        End Property
        
        ''' <summary>
        ''' Counts the entries of Rows, which still include rows marked Deleted until AcceptChanges.
        ''' Browsable False keeps it out of property grids.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Passes the index to Rows unchanged and casts the result. The cast holds because
        ''' NewRowFromBuilder makes every row of this table a TBL_REP_CMDCLIENTRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_REP_CMDCLIENTRow
            Get
                Return CType(Me.Rows(index),TBL_REP_CMDCLIENTRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four typed events fire from the OnRow overrides below, each after the base DataTable
        ''' event of the same kind has been raised.
        ''' </summary>
        Public Event TBL_REP_CMDCLIENTRowChanging As TBL_REP_CMDCLIENTRowChangeEventHandler
        
        Public Event TBL_REP_CMDCLIENTRowChanged As TBL_REP_CMDCLIENTRowChangeEventHandler
        
        Public Event TBL_REP_CMDCLIENTRowDeleting As TBL_REP_CMDCLIENTRowChangeEventHandler
        
        Public Event TBL_REP_CMDCLIENTRowDeleted As TBL_REP_CMDCLIENTRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_REP_CMDCLIENTRow(ByVal row As TBL_REP_CMDCLIENTRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_REP_CMDCLIENTRow(ByVal ID As Integer, ByVal IDCRITICITE As Integer, ByVal IDCLIENT As Integer, ByVal IDSITE As Integer, ByVal IDSTATUT As Integer, ByVal IDNUMDOC As Integer, ByVal IDUSER_STATUT As Integer, ByVal IDMODEPAIEMENT As Integer, ByVal IDDELAISPAIEMENT As Integer, ByVal IDTVA As Integer, ByVal IDDEVISE As Integer, ByVal IDBANETTE As Integer, ByVal IDFORMAT As Integer, ByVal COMMENTAIRE As String, ByVal REFCLIENT As String, ByVal DATECMD As Date, ByVal DATERECEPTIONCMD As Date, ByVal NUMDOC As String, ByVal USER_DOC As String, ByVal CRITICITE As String, ByVal STATUT As String, ByVal USER_STATUT As String, ByVal BANETTE As String, ByVal BANETTEDESCRIPTION As String, ByVal IDCHOIXCLIENT As Integer, ByVal IDUSER_DOC As Integer, ByVal QUOTE As String, ByVal CUST_ACKNOWLEDGMENT As String, ByVal DSToRepairShop As Boolean, ByVal DSToCustomer As Boolean) As TBL_REP_CMDCLIENTRow
            Dim rowTBL_REP_CMDCLIENTRow As TBL_REP_CMDCLIENTRow = CType(Me.NewRow,TBL_REP_CMDCLIENTRow)
            Dim columnValuesArray() As Object = New Object() {ID, IDCRITICITE, IDCLIENT, IDSITE, IDSTATUT, IDNUMDOC, IDUSER_STATUT, IDMODEPAIEMENT, IDDELAISPAIEMENT, IDTVA, IDDEVISE, IDBANETTE, IDFORMAT, COMMENTAIRE, REFCLIENT, DATECMD, DATERECEPTIONCMD, NUMDOC, USER_DOC, CRITICITE, STATUT, USER_STATUT, BANETTE, BANETTEDESCRIPTION, IDCHOIXCLIENT, IDUSER_DOC, QUOTE, CUST_ACKNOWLEDGMENT, DSToRepairShop, DSToCustomer}
            ' Setting ItemArray converts each value to its column's type. A value that cannot be
            ' converted makes the assignment throw before the row is added.
            rowTBL_REP_CMDCLIENTRow.ItemArray = columnValuesArray
            ' The row joins the table only here, and the Changing and Changed events fire during
            ' this Add.
            Me.Rows.Add(rowTBL_REP_CMDCLIENTRow)
            Return rowTBL_REP_CMDCLIENTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_REP_CMDCLIENTDataTable = CType(MyBase.Clone,TBL_REP_CMDCLIENTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_REP_CMDCLIENTDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnIDCRITICITE = MyBase.Columns("IDCRITICITE")
            Me.columnIDCLIENT = MyBase.Columns("IDCLIENT")
            Me.columnIDSITE = MyBase.Columns("IDSITE")
            Me.columnIDSTATUT = MyBase.Columns("IDSTATUT")
            Me.columnIDNUMDOC = MyBase.Columns("IDNUMDOC")
            Me.columnIDUSER_STATUT = MyBase.Columns("IDUSER_STATUT")
            Me.columnIDMODEPAIEMENT = MyBase.Columns("IDMODEPAIEMENT")
            Me.columnIDDELAISPAIEMENT = MyBase.Columns("IDDELAISPAIEMENT")
            Me.columnIDTVA = MyBase.Columns("IDTVA")
            Me.columnIDDEVISE = MyBase.Columns("IDDEVISE")
            Me.columnIDBANETTE = MyBase.Columns("IDBANETTE")
            Me.columnIDFORMAT = MyBase.Columns("IDFORMAT")
            Me.columnCOMMENTAIRE = MyBase.Columns("COMMENTAIRE")
            Me.columnREFCLIENT = MyBase.Columns("REFCLIENT")
            Me.columnDATECMD = MyBase.Columns("DATECMD")
            Me.columnDATERECEPTIONCMD = MyBase.Columns("DATERECEPTIONCMD")
            Me.columnNUMDOC = MyBase.Columns("NUMDOC")
            Me.columnUSER_DOC = MyBase.Columns("USER_DOC")
            Me.columnCRITICITE = MyBase.Columns("CRITICITE")
            Me.columnSTATUT = MyBase.Columns("STATUT")
            Me.columnUSER_STATUT = MyBase.Columns("USER_STATUT")
            Me.columnBANETTE = MyBase.Columns("BANETTE")
            Me.columnBANETTEDESCRIPTION = MyBase.Columns("BANETTEDESCRIPTION")
            Me.columnIDCHOIXCLIENT = MyBase.Columns("IDCHOIXCLIENT")
            Me.columnIDUSER_DOC = MyBase.Columns("IDUSER_DOC")
            Me.columnQUOTE = MyBase.Columns("QUOTE")
            Me.columnCUST_ACKNOWLEDGMENT = MyBase.Columns("CUST_ACKNOWLEDGMENT")
            Me.columnDSToRepairShop = MyBase.Columns("DSToRepairShop")
            Me.columnDSToCustomer = MyBase.Columns("DSToCustomer")
        End Sub
        
        ''' <summary>
        ''' Creates the 30 columns in a fixed order, which is also the position order that
        ''' AddTBL_REP_CMDCLIENTRow relies on in ItemArray. Each column is an element mapping with
        ''' no expression, and the cached field is assigned before the column is added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' No column sets AllowDBNull to False, a DefaultValue (but the drop-ship boxes), AutoIncrement or a unique
            ' constraint, and no primary key is declared. So every column may hold DBNull, and
            ' duplicate ID values are accepted even with EnforceConstraints True.
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnIDCRITICITE = New Global.System.Data.DataColumn("IDCRITICITE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCRITICITE)
            Me.columnIDCLIENT = New Global.System.Data.DataColumn("IDCLIENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCLIENT)
            Me.columnIDSITE = New Global.System.Data.DataColumn("IDSITE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDSITE)
            Me.columnIDSTATUT = New Global.System.Data.DataColumn("IDSTATUT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDSTATUT)
            Me.columnIDNUMDOC = New Global.System.Data.DataColumn("IDNUMDOC", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDNUMDOC)
            Me.columnIDUSER_STATUT = New Global.System.Data.DataColumn("IDUSER_STATUT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDUSER_STATUT)
            Me.columnIDMODEPAIEMENT = New Global.System.Data.DataColumn("IDMODEPAIEMENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDMODEPAIEMENT)
            Me.columnIDDELAISPAIEMENT = New Global.System.Data.DataColumn("IDDELAISPAIEMENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDELAISPAIEMENT)
            Me.columnIDTVA = New Global.System.Data.DataColumn("IDTVA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDTVA)
            Me.columnIDDEVISE = New Global.System.Data.DataColumn("IDDEVISE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDEVISE)
            Me.columnIDBANETTE = New Global.System.Data.DataColumn("IDBANETTE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDBANETTE)
            Me.columnIDFORMAT = New Global.System.Data.DataColumn("IDFORMAT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDFORMAT)
            Me.columnCOMMENTAIRE = New Global.System.Data.DataColumn("COMMENTAIRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMMENTAIRE)
            Me.columnREFCLIENT = New Global.System.Data.DataColumn("REFCLIENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREFCLIENT)
            Me.columnDATECMD = New Global.System.Data.DataColumn("DATECMD", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATECMD)
            Me.columnDATERECEPTIONCMD = New Global.System.Data.DataColumn("DATERECEPTIONCMD", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATERECEPTIONCMD)
            Me.columnNUMDOC = New Global.System.Data.DataColumn("NUMDOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMDOC)
            Me.columnUSER_DOC = New Global.System.Data.DataColumn("USER_DOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSER_DOC)
            Me.columnCRITICITE = New Global.System.Data.DataColumn("CRITICITE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCRITICITE)
            Me.columnSTATUT = New Global.System.Data.DataColumn("STATUT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTATUT)
            Me.columnUSER_STATUT = New Global.System.Data.DataColumn("USER_STATUT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSER_STATUT)
            Me.columnBANETTE = New Global.System.Data.DataColumn("BANETTE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBANETTE)
            Me.columnBANETTEDESCRIPTION = New Global.System.Data.DataColumn("BANETTEDESCRIPTION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBANETTEDESCRIPTION)
            Me.columnIDCHOIXCLIENT = New Global.System.Data.DataColumn("IDCHOIXCLIENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCHOIXCLIENT)
            Me.columnIDUSER_DOC = New Global.System.Data.DataColumn("IDUSER_DOC", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDUSER_DOC)
            Me.columnQUOTE = New Global.System.Data.DataColumn("QUOTE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQUOTE)
            Me.columnCUST_ACKNOWLEDGMENT = New Global.System.Data.DataColumn("CUST_ACKNOWLEDGMENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUST_ACKNOWLEDGMENT)
            Me.columnDSToRepairShop = New Global.System.Data.DataColumn("DSToRepairShop", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDSToRepairShop)
            ' DefaultValue is set after the column joins the table. Rows from NewRow then start
            ' with False, so this getter does not throw on a fresh row unless
            ' SetDSToRepairShopNull was called.
            Me.columnDSToRepairShop.DefaultValue = False
            Me.columnDSToCustomer = New Global.System.Data.DataColumn("DSToCustomer", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDSToCustomer)
            ' Same default for DSToCustomer: new rows read False rather than DBNull.
            Me.columnDSToCustomer.DefaultValue = False
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_REP_CMDCLIENTRow() As TBL_REP_CMDCLIENTRow
            Return CType(Me.NewRow,TBL_REP_CMDCLIENTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_REP_CMDCLIENTRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_REP_CMDCLIENTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TBL_REP_CMDCLIENTRowChanged(Me, New TBL_REP_CMDCLIENTRowChangeEvent(CType(e.Row,TBL_REP_CMDCLIENTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TBL_REP_CMDCLIENTRowChanging(Me, New TBL_REP_CMDCLIENTRowChangeEvent(CType(e.Row,TBL_REP_CMDCLIENTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TBL_REP_CMDCLIENTRowDeleted(Me, New TBL_REP_CMDCLIENTRowChangeEvent(CType(e.Row,TBL_REP_CMDCLIENTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TBL_REP_CMDCLIENTRowDeleting(Me, New TBL_REP_CMDCLIENTRowChangeEvent(CType(e.Row,TBL_REP_CMDCLIENTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_REP_CMDCLIENTRow(ByVal row As TBL_REP_CMDCLIENTRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_rep_cmdclient = New DTS_rep_cmdclient()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            ' MinOccurs 0 together with MaxOccurs Decimal.MaxValue allows zero or more schema
            ' elements. Lax processing validates them only where a definition is known.
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' The diffgram element is required exactly once, since MaxOccurs keeps its default
            ' here.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' Fixed to the namespace of a freshly built dataset, read from the throwaway instance
            ' created above.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TBL_REP_CMDCLIENTDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' If the set already has schemas under this target namespace, each candidate is
            ' serialized and compared with this schema's bytes. A candidate of a different length
            ' is skipped without reading bytes. The early Return leaves the set unchanged.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' s2 is cleared for each candidate so that earlier bytes cannot affect the
                        ' length test.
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
            ' Runs when no candidate matched or the namespace was absent, so the set gains this
            ' dataset's schema.
            xs.Add(dsSchema)
            Return type
        End Function
        
        Private Sub TBL_REP_CMDCLIENTDataTable_ColumnChanging(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            If (e.Column.ColumnName = Me.IDUSER_DOCColumn.ColumnName) Then
            End If
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_REP_CMDCLIENTRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning typed table, cast once in the constructor. Every property below reaches its
        ''' column through it, which is why the table's column fields must be bound before the rows
        ''' are used.
        ''' </summary>
        Private tableTBL_REP_CMDCLIENT As TBL_REP_CMDCLIENTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_REP_CMDCLIENT = CType(Me.Table,TBL_REP_CMDCLIENTDataTable)
        End Sub
        
        ''' <summary>
        ''' The getter casts the cell to Integer. DBNull makes CType throw InvalidCastException,
        ''' which is rethrown as StrongTypingException with a message naming the column and table.
        ''' Call IsIDNull first when the cell may be empty. The setter stores the value as given.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.IDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern as ID. After SetIDCRITICITENull the getter throws StrongTypingException;
        ''' setting 3 stores 3 and the getter returns 3.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCRITICITE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDCRITICITEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCRITICITE' dans la table 'TBL_REP_CMDCLIENT' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.IDCRITICITEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer accessor that throws StrongTypingException on DBNull, like ID. Rows created
        ''' through NewTBL_REP_CMDCLIENTRow start with DBNull here until it is set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCLIENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDCLIENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCLIENT' dans la table 'TBL_REP_CMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.IDCLIENTColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer accessor with the same DBNull rule. Use IsIDSITENull to test before reading.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDSITE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDSITEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSITE' dans la table 'TBL_REP_CMDCLIENT' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.IDSITEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer accessor. Reading an unset cell throws rather than returning 0.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDSTATUT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDSTATUTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSTATUT' dans la table 'TBL_REP_CMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.IDSTATUTColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer accessor with the StrongTypingException rule on DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDNUMDOC() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDNUMDOCColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDNUMDOC' dans la table 'TBL_REP_CMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.IDNUMDOCColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer accessor. Its DBNull test and reset live in IsIDUSER_STATUTNull and
        ''' SetIDUSER_STATUTNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDUSER_STATUT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDUSER_STATUTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDUSER_STATUT' dans la table 'TBL_REP_CMDCLIENT' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.IDUSER_STATUTColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer accessor with the same DBNull-to-exception rule.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDMODEPAIEMENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDMODEPAIEMENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDMODEPAIEMENT' dans la table 'TBL_REP_CMDCLIENT' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.IDMODEPAIEMENTColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer accessor. An unset cell throws, so check IsIDDELAISPAIEMENTNull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDELAISPAIEMENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDDELAISPAIEMENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDELAISPAIEMENT' dans la table 'TBL_REP_CMDCLIENT' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.IDDELAISPAIEMENTColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer accessor with the same DBNull rule as ID.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDTVA() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDTVAColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDTVA' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.IDTVAColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer accessor. Reading after SetIDDEVISENull throws StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDEVISE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDDEVISEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEVISE' dans la table 'TBL_REP_CMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.IDDEVISEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer accessor. Unlike the string BANETTE property, this one throws on DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDBANETTE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDBANETTEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDBANETTE' dans la table 'TBL_REP_CMDCLIENT' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.IDBANETTEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer accessor with the StrongTypingException rule.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDFORMAT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDFORMATColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDFORMAT' dans la table 'TBL_REP_CMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.IDFORMATColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String getter casts the cell. DBNull throws StrongTypingException rather than returning
        ''' Nothing, so test IsCOMMENTAIRENull before reading optional text.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMMENTAIRE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.COMMENTAIREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMMENTAIRE' dans la table 'TBL_REP_CMDCLIENT' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.COMMENTAIREColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String accessor with the same throw-on-DBNull rule as COMMENTAIRE.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REFCLIENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.REFCLIENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REFCLIENT' dans la table 'TBL_REP_CMDCLIENT' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.REFCLIENTColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Date getter. DBNull throws StrongTypingException. The setter stores the value without
        ''' adjusting its time part or kind.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATECMD() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.DATECMDColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATECMD' dans la table 'TBL_REP_CMDCLIENT' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.DATECMDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Date accessor with the same DBNull rule. It is independent of DATECMD, and nothing here
        ''' checks any ordering between the two.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATERECEPTIONCMD() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.DATERECEPTIONCMDColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATERECEPTIONCMD' dans la table 'TBL_REP_CMDCLIENT' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.DATERECEPTIONCMDColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String accessor that throws StrongTypingException when the cell is DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMDOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.NUMDOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NUMDOC' dans la table 'TBL_REP_CMDCLIENT' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.NUMDOCColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String accessor with the throw-on-DBNull rule.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property USER_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.USER_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'USER_DOC' dans la table 'TBL_REP_CMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.USER_DOCColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String accessor. It is a separate column from the Integer IDCRITICITE, and nothing here
        ''' keeps the two consistent.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CRITICITE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.CRITICITEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CRITICITE' dans la table 'TBL_REP_CMDCLIENT' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.CRITICITEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String accessor. It is not linked to IDSTATUT by any code here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property STATUT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.STATUTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'STATUT' dans la table 'TBL_REP_CMDCLIENT' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.STATUTColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String accessor with the throw-on-DBNull rule.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property USER_STATUT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.USER_STATUTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'USER_STATUT' dans la table 'TBL_REP_CMDCLIENT' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.USER_STATUTColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike most getters, this one tests for DBNull first and returns Nothing, so it never
        ''' raises StrongTypingException. A Nothing result therefore means the cell is DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BANETTE() As String
            Get
                If Me.IsBANETTENull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.BANETTEColumn),String)
                End If
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.BANETTEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same null-tolerant pattern as BANETTE: DBNull reads back as Nothing instead of throwing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BANETTEDESCRIPTION() As String
            Get
                If Me.IsBANETTEDESCRIPTIONNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.BANETTEDESCRIPTIONColumn),String)
                End If
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.BANETTEDESCRIPTIONColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer accessor that throws StrongTypingException on DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCHOIXCLIENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDCHOIXCLIENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCHOIXCLIENT' dans la table 'TBL_REP_CMDCLIENT' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.IDCHOIXCLIENTColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer accessor. Changes to this column also pass through the table's ColumnChanging
        ''' handler.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDUSER_DOC() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDUSER_DOCColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDUSER_DOC' dans la table 'TBL_REP_CMDCLIENT' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.IDUSER_DOCColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String accessor with the throw-on-DBNull rule.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QUOTE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.QUOTEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QUOTE' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.QUOTEColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String accessor. The cell starts as DBNull on new rows, so reading it before setting it
        ''' throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CUST_ACKNOWLEDGMENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.CUST_ACKNOWLEDGMENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CUST_ACKNOWLEDGMENT' dans la table 'TBL_REP_CMDCLIENT"& _ 
                            "' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.CUST_ACKNOWLEDGMENTColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean accessor. It only throws when the cell is DBNull, which for a new row requires
        ''' SetDSToRepairShopNull or loaded data, because the column defaults to False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DSToRepairShop() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.DSToRepairShopColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DSToRepairShop' dans la table 'TBL_REP_CMDCLIENT' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.DSToRepairShopColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean accessor that defaults to False on new rows, with the same StrongTypingException
        ''' rule for DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DSToCustomer() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.DSToCustomerColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DSToCustomer' dans la table 'TBL_REP_CMDCLIENT' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDCLIENT.DSToCustomerColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each IsXNull method checks the cell through DataRow.IsNull on the cached column, and
        ''' each SetXNull method writes Convert.DBNull. These pairs are the only way to test or
        ''' clear a value without the getters throwing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDColumn)
        End Function
        
        ''' <summary>
        ''' Writes DBNull. Because no column disallows nulls, this never raises a constraint error,
        ''' and the ID getter throws afterwards.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCRITICITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDCRITICITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCRITICITENull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDCRITICITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when the cell holds DBNull, the state a new row starts in for this column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCLIENTNull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDSITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDSITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDSITENull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDSITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDSTATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDSTATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDSTATUTNull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDSTATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' DBNull test for IDNUMDOC, to call before the throwing getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDNUMDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNUMDOCNull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDNUMDOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDUSER_STATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDUSER_STATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDUSER_STATUTNull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDUSER_STATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDMODEPAIEMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDMODEPAIEMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDMODEPAIEMENTNull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDMODEPAIEMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDELAISPAIEMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDDELAISPAIEMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDELAISPAIEMENTNull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDDELAISPAIEMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDTVANull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDTVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDTVANull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDTVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEVISENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDDEVISEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEVISENull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDDEVISEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDBANETTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDBANETTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDBANETTENull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDBANETTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDFORMATNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDFORMATColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDFORMATNull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDFORMATColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMMENTAIRENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.COMMENTAIREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMMENTAIRENull()
            Me(Me.tableTBL_REP_CMDCLIENT.COMMENTAIREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREFCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.REFCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREFCLIENTNull()
            Me(Me.tableTBL_REP_CMDCLIENT.REFCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Returns True for new rows until DATECMD is set, because this column has no default
        ''' value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATECMDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.DATECMDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATECMDNull()
            Me(Me.tableTBL_REP_CMDCLIENT.DATECMDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATERECEPTIONCMDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.DATERECEPTIONCMDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATERECEPTIONCMDNull()
            Me(Me.tableTBL_REP_CMDCLIENT.DATERECEPTIONCMDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.NUMDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMDOCNull()
            Me(Me.tableTBL_REP_CMDCLIENT.NUMDOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUSER_DOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.USER_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUSER_DOCNull()
            Me(Me.tableTBL_REP_CMDCLIENT.USER_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCRITICITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.CRITICITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCRITICITENull()
            Me(Me.tableTBL_REP_CMDCLIENT.CRITICITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSTATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.STATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSTATUTNull()
            Me(Me.tableTBL_REP_CMDCLIENT.STATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUSER_STATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.USER_STATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUSER_STATUTNull()
            Me(Me.tableTBL_REP_CMDCLIENT.USER_STATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' The BANETTE getter uses this test itself to return Nothing instead of throwing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBANETTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.BANETTEColumn)
        End Function
        
        ''' <summary>
        ''' After this call the BANETTE getter returns Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBANETTENull()
            Me(Me.tableTBL_REP_CMDCLIENT.BANETTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBANETTEDESCRIPTIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.BANETTEDESCRIPTIONColumn)
        End Function
        
        ''' <summary>
        ''' After this call the BANETTEDESCRIPTION getter returns Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBANETTEDESCRIPTIONNull()
            Me(Me.tableTBL_REP_CMDCLIENT.BANETTEDESCRIPTIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCHOIXCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDCHOIXCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCHOIXCLIENTNull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDCHOIXCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDUSER_DOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDUSER_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDUSER_DOCNull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDUSER_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQUOTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.QUOTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQUOTENull()
            Me(Me.tableTBL_REP_CMDCLIENT.QUOTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCUST_ACKNOWLEDGMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.CUST_ACKNOWLEDGMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCUST_ACKNOWLEDGMENTNull()
            Me(Me.tableTBL_REP_CMDCLIENT.CUST_ACKNOWLEDGMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' False on new rows because the column defaults to False. It only becomes True after
        ''' SetDSToRepairShopNull or when null data is loaded.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDSToRepairShopNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.DSToRepairShopColumn)
        End Function
        
        ''' <summary>
        ''' Overrides the False default with DBNull, after which the DSToRepairShop getter throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDSToRepairShopNull()
            Me(Me.tableTBL_REP_CMDCLIENT.DSToRepairShopColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDSToCustomerNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.DSToCustomerColumn)
        End Function
        
        ''' <summary>
        ''' Same as SetDSToRepairShopNull, for DSToCustomer.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDSToCustomerNull()
            Me(Me.tableTBL_REP_CMDCLIENT.DSToCustomerColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_REP_CMDCLIENTRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row and action are set once in the constructor and exposed read-only, so a handler
        ''' cannot replace them.
        ''' </summary>
        Private eventRow As TBL_REP_CMDCLIENTRow
        
        ''' <summary>
        ''' The base DataRowAction for the event, for example Add, Change or Delete.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_REP_CMDCLIENTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The typed row the event concerns. For Deleted events it may already be in the Deleted
        ''' state.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_REP_CMDCLIENTRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The action copied from the base event arguments, letting one handler tell additions,
        ''' changes and deletions apart.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
        
    End Class
    
End Class
