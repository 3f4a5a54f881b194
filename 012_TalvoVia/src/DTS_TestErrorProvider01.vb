Option Strict Off
Option Explicit On
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Text

''' <summary>
''' Typed DataSet with one table of customer repair orders. Named properties replace string lookups
''' for columns, and the class reads and writes itself through XML and binary serialization.
''' </summary>
<Serializable(), _
 XmlRootAttribute("DTS_TestErrorProvider01"), _
 XmlSchemaProviderAttribute("GetTypedDataSetSchema"), _
 ToolboxItem(True), _
 DesignerCategoryAttribute("code"), _
 System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> Public Class DTS_TestErrorProvider01
    Inherits DataSet

    Private tableTBL_REP_CMDCLIENT As TBL_REP_CMDCLIENTDataTable

    ''' <summary>
    ''' IncludeSchema by default, so serialized data carries its schema; Clone copies this value.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    ''' <summary>
    ''' Builds an empty instance whose schema comes from code: one typed table with 31 columns and
    ''' no rows. Instances created this way have a SchemaChanged handler on both the Tables and
    ''' Relations collections, so the typed field stays in step when a table is removed later.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        ' The base DataSet starts with no tables. InitClass below supplies the only table, so
        ' nothing else needs clearing first.
        MyBase.New()
        ' BeginInit and EndInit bracket InitClass so the table and its columns are set up as one
        ' initialization step.
        Me.BeginInit()
        ' InitClass creates the typed table and adds it to Tables. After it returns,
        ' tableTBL_REP_CMDCLIENT and every column field of that table are non-Nothing.
        Me.InitClass()
        ' A single delegate instance serves both collections. SchemaChanged ignores the sender and
        ' reacts only to the kind of change, so one handler is enough.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        ' Attached after InitClass has added the table. The Add performed during setup is
        ' therefore never seen by SchemaChanged, although SchemaChanged would ignore an Add
        ' anyway.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        ' EndInit closes the initialization bracket opened by BeginInit. Work the DataSet defers
        ' while initializing is carried out here, after the table is complete.
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Called by the runtime serializer when a serialized instance is restored. It picks one of
    ''' three paths: binary data, XML with an inline schema, or XML without one. Each path ends with
    ''' the typed field bound and the SchemaChanged handlers attached.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        ' The third argument, False, tells the base constructor not to build the schema itself.
        ' The branches below take care of that, so that the table ends up as the typed class
        ' rather than a plain DataTable.
        MyBase.New(info, context, False)
        ' In binary form the base constructor has already rebuilt the tables and data. Only the
        ' field needs rebinding, and InitVars(False) skips the table's InitVars because the
        ' table's own serialization constructor has run it.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            ' Returning here skips reading the "XmlSchema" entry and GetSerializationData. The
            ' binary payload has already been restored by the base constructor, and running them
            ' again would load the data twice.
            Return
        End If
        ' The XML branches need the schema text stored under "XmlSchema" before any data can be
        ' loaded into matching columns.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' The mode is read from the serialized entries, not from this instance's
        ' _schemaSerializationMode field. A sender that excluded its schema therefore leads to the
        ' Else branch even though the field defaults to IncludeSchema.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' The temporary DataSet holds only the schema parsed from the string and never any
            ' rows. The rows come later through GetSerializationData.
            Dim ds As DataSet = New DataSet()
            ' Parsing the stored schema text gives ds the serialized tables, columns and
            ' constraints. The code below copies those into this typed instance.
            ds.ReadXmlSchema(New XmlTextReader(New StringReader(strSchema)))
            ' The table is added as the typed class before Merge. Merge then fills in the columns
            ' of this existing table instead of adding a plain DataTable, which the cast in
            ' InitVars would reject.
            If (Not (ds.Tables("TBL_REP_CMDCLIENT")) Is Nothing) Then
                ' This constructor copies only table-level settings; the columns arrive through
                ' the Merge below, and InitVars binds the column fields afterwards.
                MyBase.Tables.Add(New TBL_REP_CMDCLIENTDataTable(ds.Tables("TBL_REP_CMDCLIENT")))
            End If
            ' DataSetName, Prefix and Namespace control the root element and namespace that
            ' WriteXml uses. Copying them keeps a round-tripped instance writing the same XML it
            ' was read from.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            ' Locale and CaseSensitive govern string comparison, sorting and filtering in this
            ' DataSet. They are copied before the Merge so the merged table inherits the
            ' serialized settings.
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            ' EnforceConstraints is copied from the schema DataSet. It is set before any data is
            ' loaded, so the serialized setting decides whether constraints are checked while the
            ' rows arrive.
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add brings over columns and any other tables from the
            ' schema-only DataSet that this instance lacks.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' Rebinds the column fields, which were Nothing until the Merge created the columns.
            Me.InitVars()
        Else
            ' Without an included schema, the schema text is read straight into this instance; the
            ' typed table is not wrapped first here.
            Me.ReadXmlSchema(New XmlTextReader(New StringReader(strSchema)))
        End If
        ' Data is loaded only after the schema is in place, so rows have columns to fill.
        Me.GetSerializationData(info, context)
        ' The handlers are attached last, so adding tables during setup does not call
        ' SchemaChanged.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        ' Attaching the handlers this late means a failure earlier in the constructor leaves no
        ' handlers registered on a partly built object.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Typed access to the single table. It returns the cached field rather than looking the table
    ''' up by name, so it is Nothing after the table has been removed. It can also be stale if
    ''' tables are replaced without InitVars running.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> Public ReadOnly Property TBL_REP_CMDCLIENT() As TBL_REP_CMDCLIENTDataTable
        Get
            ' No lookup happens on this path. Code that needs the current table after a schema
            ' change relies on InitVars or SchemaChanged having refreshed the field.
            Return Me.tableTBL_REP_CMDCLIENT
        End Get
    End Property

    ''' <summary>
    ''' Backed by this class's own field instead of the base property. Clone therefore copies the
    ''' value by hand, and InitClass resets it to IncludeSchema.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.ComponentModel.BrowsableAttribute(True), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            ' Returns the stored field as it is. Nothing on this path validates the value or
            ' consults the base class.
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As System.Data.SchemaSerializationMode)
            ' Any value is accepted. The setting takes effect the next time this instance is
            ' serialized, and instances restored from that data read their mode from the data
            ' itself.
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Shadows the base property only to hide it from designer serialization; it returns the same
    ''' collection.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    ''' <summary>
    ''' Shadows the base property only to hide it from designer serialization; it returns the same
    ''' collection.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds the typed table through InitClass inside a BeginInit/EndInit bracket for the base
    ''' class to use. Unlike the public constructor, it attaches no SchemaChanged handlers.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        ' InitClass adds a new typed table and rebinds tableTBL_REP_CMDCLIENT to it. If a table
        ' with the same name is already present, the Add in InitClass raises the
        ' DataTableCollection's duplicate-name error.
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Returns a copy of the schema with no rows. The cast relies on the base Clone creating an
    ''' instance of this same runtime class.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As DTS_TestErrorProvider01 = CType(MyBase.Clone, DTS_TestErrorProvider01)
        ' Rebinds the clone's field to the clone's own table instead of leaving it tied to this
        ' instance's table.
        cln.InitVars()
        ' The mode is stored in a private field of this class, so it is copied by hand.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        ' The clone is returned with its own table bound and the same SchemaSerializationMode as
        ' this instance. It holds no rows.
        Return cln
    End Function

    ''' <summary>
    ''' Returning False keeps the designer from writing the Tables collection into generated code.
    ''' The table is rebuilt by InitClass whenever an instance is constructed.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Relations are hidden from designer serialization for the same reason. No relation is created
    ''' in InitClass.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Called when this DataSet is read through its XML serialization support, for example by
    ''' XmlSerializer. It mirrors the XML branches of the serialization constructor, but reads
    ''' schema and data from one reader.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        ' Here the mode is inferred from the reader's content, so the same method handles
        ' documents with and without an inline schema.
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset removes the current tables, so the typed field points at a removed table until
            ' InitVars runs below.
            Me.Reset()
            ' A plain DataSet is used as a staging area, so the typed table can be added to this
            ' instance before any data is merged into it.
            Dim ds As DataSet = New DataSet()
            ' ReadXml on a plain DataSet reads both the inline schema and the rows; the Merge then
            ' copies them into this instance.
            ds.ReadXml(reader)
            ' Only the table named TBL_REP_CMDCLIENT is wrapped in the typed class. Any other
            ' table found in the XML comes over as a plain DataTable through
            ' MissingSchemaAction.Add in the Merge.
            If (Not (ds.Tables("TBL_REP_CMDCLIENT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_REP_CMDCLIENTDataTable(ds.Tables("TBL_REP_CMDCLIENT")))
            End If
            ' The dataset-level settings are copied in the same order as in the serialization
            ' constructor, so both XML paths produce identically configured instances.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges is False, so incoming rows and values take precedence during the
            ' merge. The merged rows keep the row states they had in ds.
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            ' After Reset and the Add above, the field still points at the table removed by Reset
            ' until this call rebinds it to the newly added typed table.
            Me.InitVars()
        Else
            ' Without an inline schema, the XML is read against the schema this instance already
            ' has.
            Me.ReadXml(reader)
            ' Rebinds the fields in case reading the XML added or replaced tables or columns.
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Produces this instance's schema as an XmlSchema object by writing it as XML and parsing it
    ''' back. GetTypedDataSetSchema and GetTypedTableSchema both call it on a freshly built
    ''' instance.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        ' The MemoryStream lives only for this call. The parsed XmlSchema holds no reference to it
        ' afterwards.
        Dim stream As MemoryStream = New MemoryStream()
        ' Passing Nothing as the encoding makes XmlTextWriter write UTF-8.
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        ' The writer leaves the stream at its end; rewinding lets XmlSchema.Read start from the
        ' first byte.
        stream.Position = 0
        ' XmlSchema.Read is given Nothing as its validation callback, so a schema error surfaces
        ' as an exception from this call instead of being reported through a handler.
        Return System.Xml.Schema.XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Convenience overload that rebinds both the dataset field and the table's column fields.
    ''' Callers use it after anything that can add, remove or replace the table.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' initTable is False only in the binary deserialization path. There the table's own
    ''' serialization constructor has already bound its column fields.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' The table registered under this name must be a TBL_REP_CMDCLIENTDataTable, or the cast
        ' throws InvalidCastException. If no such table exists, the field becomes Nothing.
        Me.tableTBL_REP_CMDCLIENT = CType(MyBase.Tables("TBL_REP_CMDCLIENT"), TBL_REP_CMDCLIENTDataTable)
        ' When initTable is True and the table exists, the table rebinds all 31 column fields by
        ' name. A missing column leaves its field Nothing, without any error at this point.
        If (initTable = True) Then
            If (Not (Me.tableTBL_REP_CMDCLIENT) Is Nothing) Then
                Me.tableTBL_REP_CMDCLIENT.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Defines the dataset-level settings and the one typed table. It expects an instance with no
    ''' table of that name yet; both callers run it between BeginInit and EndInit.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        ' This name becomes the root element when the DataSet is written as XML. It must agree
        ' with the XmlRootAttribute name on the class for XML written one way to read back the
        ' other way.
        Me.DataSetName = "DTS_TestErrorProvider01"
        Me.Prefix = ""
        ' Constraint checking is on for instances built from code. No constraints are defined in
        ' InitClass, so this matters only for constraints added from outside or merged in from a
        ' schema.
        Me.EnforceConstraints = True
        ' Goes through the overridden property, which stores the value in
        ' _schemaSerializationMode.
        Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        ' The field is set before the Add, so the typed property is usable as soon as InitClass
        ' returns. The table's own constructor has already named it and created its columns.
        Me.tableTBL_REP_CMDCLIENT = New TBL_REP_CMDCLIENTDataTable()
        MyBase.Tables.Add(Me.tableTBL_REP_CMDCLIENT)
    End Sub

    ''' <summary>
    ''' By the designer's ShouldSerialize naming pattern, returning False keeps the
    ''' TBL_REP_CMDCLIENT property out of designer-generated code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeTBL_REP_CMDCLIENT() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Keeps tableTBL_REP_CMDCLIENT consistent with the Tables collection after removals. It is
    ''' attached in the public and serialization constructors, but not in InitializeDerivedDataSet.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals rebind the field; adding a table leaves it unchanged. After the typed
        ' table is removed, the field becomes Nothing and table-level InitVars is skipped.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            ' The full InitVars is used. If a table with the expected name is still present after
            ' the removal, its column fields are refreshed too.
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Named by the XmlSchemaProviderAttribute on this class, so XML serialization tooling calls it
    ''' to describe the type. It registers the dataset schema in xs and returns a complex type that
    ''' admits any element from the dataset's namespace.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        ' A full instance is built only to obtain its namespace and generated schema. Its table
        ' and handlers are discarded when the method returns.
        Dim ds As DTS_TestErrorProvider01 = New DTS_TestErrorProvider01()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        ' One wildcard element stands for the whole DataSet content. The real structure is carried
        ' by dsSchema, which is added to xs below.
        Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        ' The schema text is produced fresh on each call, so repeated calls for the same set reach
        ' the comparison below.
        Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' The set can hold several schemas under one target namespace. This one is added only when
        ' none of them serializes to the same bytes; adding a duplicate would repeat the same
        ' declarations in the set.
        If xs.Contains(dsSchema.TargetNamespace) Then
            ' s1 holds this schema's serialized bytes once. s2 is reused for each registered
            ' candidate.
            Dim s1 As MemoryStream = New MemoryStream()
            Dim s2 As MemoryStream = New MemoryStream()
            Try
                Dim schema As System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                ' Only schemas registered under the same target namespace are compared. A schema
                ' in another namespace never prevents the Add.
                Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, System.Xml.Schema.XmlSchema)
                    ' Truncating s2 before each Write stops bytes from the previous candidate from
                    ' remaining at the end and changing the length compared next.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' A different length rules the schema out without comparing bytes.
                    If (s1.Length = s2.Length) Then
                        ' Both streams were left at their ends by Write. Rewinding lets the byte
                        ' loop read from the start. For example, with two 1,200-byte schemas that
                        ' first differ at index 37, the loop stops with s1.Position at 38, which
                        ' is not 1,200, so the next candidate is tried.
                        s1.Position = 0
                        s2.Position = 0

                        ' The loop stops at the first pair of bytes that differ; only schemas of
                        ' equal length get here.
                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        ' Treated as already registered, so the schema is returned without being
                        ' added again.
                        If (s1.Position = s1.Length) Then
                            ' Returns early from inside the Try. The Finally block still runs and
                            ' closes both streams.
                            Return type
                        End If
                    End If

                Loop
            Finally
                ' The Finally block closes the streams on every exit: the early return, the loop
                ' finishing without a match, or an exception from Write.
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        ' Reached when the namespace is new or no registered schema compared equal.
        xs.Add(dsSchema)
        ' The same complex type is returned whether or not the schema was added. Only the contents
        ' of xs differ between the two outcomes.
        Return type
    End Function

    ''' <summary>
    ''' Signature of the four typed row events raised by TBL_REP_CMDCLIENTDataTable.
    ''' </summary>
    Public Delegate Sub TBL_REP_CMDCLIENTRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_REP_CMDCLIENTRowChangeEvent)

    ''' <summary>
    ''' Typed table for repair orders. It keeps one field per column, bound by name in InitVars, and
    ''' adds DoValidation to flag required fields on each row.
    ''' </summary>
    <System.Serializable(), _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class TBL_REP_CMDCLIENTDataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' Cached column references, one per column. InitClass fills them when a table is built
        ''' from code, and InitVars fills them by name after Clone, Merge or deserialization. A
        ''' field is Nothing when its column is absent.
        ''' </summary>
        Private columnID As DataColumn

        ''' <summary>
        ''' IDCRITICITE holds an integer, while CRITICITE at the end of the list holds a string. The
        ''' check method tests the integer column but places its message on the string column.
        ''' </summary>
        Private columnIDCRITICITE As DataColumn

        Private columnIDCLIENT As DataColumn

        Private columnIDSITE As DataColumn

        Private columnIDSTATUT As DataColumn

        Private columnIDNUMDOC As DataColumn

        Private columnIDMODEPAIEMENT As DataColumn

        Private columnIDDELAISPAIEMENT As DataColumn

        Private columnIDTVA As DataColumn

        Private columnIDDEVISE As DataColumn

        Private columnIDBANETTE As DataColumn

        Private columnIDCHOIXCLIENT As DataColumn

        Private columnCOMMENTAIRE As DataColumn

        Private columnREFCLIENT As DataColumn

        Private columnDATECMD As DataColumn

        Private columnDATERECEPTIONCMD As DataColumn

        Private columnNUMDOC As DataColumn

        Private columnOPERATEUR As DataColumn

        Private columnMAILOPERATEUR As DataColumn

        Private columnPARTIEL As DataColumn

        Private columnIDUSER_DOC As DataColumn

        Private columnIDUSER_STATUT As DataColumn

        Private columnQUOTE As DataColumn

        Private columnCUST_ACKNOWLEDGMENT As DataColumn

        Private columnDSToRepairShop As DataColumn

        Private columnDSToCustomer As DataColumn

        ''' <summary>
        ''' CRITICITE is where check records the criticality error, so a control bound to this
        ''' column is the one that shows that message.
        ''' </summary>
        Private columnCRITICITE As DataColumn

        Private columnSTATUT As DataColumn

        Private columnuser_doc As DataColumn

        Private columnuser_statut As DataColumn

        Private columnBANETTE As DataColumn

        ''' <summary>
        ''' Builds the table from code with all 31 columns. The name is set first because the
        ''' dataset's InitVars later finds the table by that exact name.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            ' Must match the name used in the dataset's Tables lookups. A different name would
            ' leave the dataset's typed field Nothing after deserialization or SchemaChanged.
            Me.TableName = "TBL_REP_CMDCLIENT"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Creates an empty typed shell from a plain table read from a schema. It copies
        ''' table-level settings only; the callers then merge the columns and rows in.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As DataTable)
            MyBase.New()
            ' The name is copied unchanged. The dataset callers pass the table found under
            ' TBL_REP_CMDCLIENT, so the typed table is registered under that same name.
            Me.TableName = table.TableName
            ' A table inherits CaseSensitive, Locale and Namespace from its DataSet unless it sets
            ' them itself. Copying only the values that differ keeps that inheritance for the
            ' rest. The source table must belong to a DataSet, since table.DataSet is read here.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name rather than by reference.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied unconditionally, as neither is inherited from
            ' the DataSet.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' Used when the table is restored through the runtime serializer. The base constructor
        ''' rebuilds the serialized columns before the column fields are bound.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            ' The base constructor restores columns and rows; InitVars then points the column
            ' fields at them.
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' The column properties return the cached fields and do no lookup. Each returns Nothing
        ''' when InitVars did not find a column of that name.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDColumn() As DataColumn
            Get
                Return Me.columnID
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDCRITICITEColumn() As DataColumn
            Get
                Return Me.columnIDCRITICITE
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDCLIENTColumn() As DataColumn
            Get
                Return Me.columnIDCLIENT
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDSITEColumn() As DataColumn
            Get
                Return Me.columnIDSITE
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDSTATUTColumn() As DataColumn
            Get
                Return Me.columnIDSTATUT
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDNUMDOCColumn() As DataColumn
            Get
                Return Me.columnIDNUMDOC
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDMODEPAIEMENTColumn() As DataColumn
            Get
                Return Me.columnIDMODEPAIEMENT
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDDELAISPAIEMENTColumn() As DataColumn
            Get
                Return Me.columnIDDELAISPAIEMENT
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDTVAColumn() As DataColumn
            Get
                Return Me.columnIDTVA
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDDEVISEColumn() As DataColumn
            Get
                Return Me.columnIDDEVISE
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDBANETTEColumn() As DataColumn
            Get
                Return Me.columnIDBANETTE
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDCHOIXCLIENTColumn() As DataColumn
            Get
                Return Me.columnIDCHOIXCLIENT
            End Get
        End Property

        ''' <summary>
        ''' Used by checkCommentaire to name the column that receives the comment error.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property COMMENTAIREColumn() As DataColumn
            Get
                Return Me.columnCOMMENTAIRE
            End Get
        End Property

        ''' <summary>
        ''' Used by checkRefCustomer to name the column that receives the customer reference error.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property REFCLIENTColumn() As DataColumn
            Get
                Return Me.columnREFCLIENT
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DATECMDColumn() As DataColumn
            Get
                Return Me.columnDATECMD
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DATERECEPTIONCMDColumn() As DataColumn
            Get
                Return Me.columnDATERECEPTIONCMD
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property NUMDOCColumn() As DataColumn
            Get
                Return Me.columnNUMDOC
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property OPERATEURColumn() As DataColumn
            Get
                Return Me.columnOPERATEUR
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property MAILOPERATEURColumn() As DataColumn
            Get
                Return Me.columnMAILOPERATEUR
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property PARTIELColumn() As DataColumn
            Get
                Return Me.columnPARTIEL
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDUSER_DOCColumn() As DataColumn
            Get
                Return Me.columnIDUSER_DOC
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDUSER_STATUTColumn() As DataColumn
            Get
                Return Me.columnIDUSER_STATUT
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property QUOTEColumn() As DataColumn
            Get
                Return Me.columnQUOTE
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CUST_ACKNOWLEDGMENTColumn() As DataColumn
            Get
                Return Me.columnCUST_ACKNOWLEDGMENT
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DSToRepairShopColumn() As DataColumn
            Get
                Return Me.columnDSToRepairShop
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DSToCustomerColumn() As DataColumn
            Get
                Return Me.columnDSToCustomer
            End Get
        End Property

        ''' <summary>
        ''' Used by check to name the column that carries the criticality error.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CRITICITEColumn() As DataColumn
            Get
                Return Me.columnCRITICITE
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property STATUTColumn() As DataColumn
            Get
                Return Me.columnSTATUT
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property user_docColumn() As DataColumn
            Get
                Return Me.columnuser_doc
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property user_statutColumn() As DataColumn
            Get
                Return Me.columnuser_statut
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BANETTEColumn() As DataColumn
            Get
                Return Me.columnBANETTE
            End Get
        End Property

        ''' <summary>
        ''' Because deleted rows are counted, a loop from 0 to Count - 1 over Item can return rows
        ''' whose current values cannot be read. DoValidation skips such rows by checking RowState.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.ComponentModel.Browsable(False)> Public ReadOnly Property Count() As Integer
            Get
                ' Counts every row in Rows, including rows marked Deleted.
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Every row in this table is created by NewRowFromBuilder, so the cast to the typed row
        ''' succeeds for any valid index.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_REP_CMDCLIENTRow
            Get
                ' An index outside 0 to Count - 1 throws from the Rows collection.
                Return CType(Me.Rows(index), TBL_REP_CMDCLIENTRow)
            End Get
        End Property

        ''' <summary>
        ''' The four typed events are raised by the OnRow overrides below, each after the matching
        ''' base event. Handlers receive the typed row and the DataRowAction.
        ''' </summary>
        Public Event TBL_REP_CMDCLIENTRowChanging As TBL_REP_CMDCLIENTRowChangeEventHandler

        Public Event TBL_REP_CMDCLIENTRowChanged As TBL_REP_CMDCLIENTRowChangeEventHandler

        Public Event TBL_REP_CMDCLIENTRowDeleting As TBL_REP_CMDCLIENTRowChangeEventHandler

        Public Event TBL_REP_CMDCLIENTRowDeleted As TBL_REP_CMDCLIENTRowChangeEventHandler

        ''' <summary>
        ''' Adds a row previously built with NewTBL_REP_CMDCLIENTRow. The row must not already
        ''' belong to a table, or Rows.Add raises its own error.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddTBL_REP_CMDCLIENTRow(ByVal row As TBL_REP_CMDCLIENTRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Builds, fills and adds a row in one call, and returns the row so the caller can keep
        ''' using it. The 31 parameters follow column order: 14 integers, 12 strings, 2 dates and 3
        ''' Booleans.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddTBL_REP_CMDCLIENTRow(ByVal ID As Integer, ByVal IDCRITICITE As Integer, ByVal IDCLIENT As Integer, ByVal IDSITE As Integer, ByVal IDSTATUT As Integer, ByVal IDNUMDOC As Integer, ByVal IDMODEPAIEMENT As Integer, ByVal IDDELAISPAIEMENT As Integer, ByVal IDTVA As Integer, ByVal IDDEVISE As Integer, ByVal IDBANETTE As Integer, ByVal IDCHOIXCLIENT As Integer, ByVal COMMENTAIRE As String, ByVal REFCLIENT As String, ByVal DATECMD As Date, ByVal DATERECEPTIONCMD As Date, ByVal NUMDOC As String, ByVal OPERATEUR As String, ByVal MAILOPERATEUR As String, ByVal PARTIEL As Boolean, ByVal IDUSER_DOC As Integer, ByVal IDUSER_STATUT As Integer, ByVal QUOTE As String, ByVal CUST_ACKNOWLEDGMENT As String, ByVal DSToRepairShop As Boolean, ByVal DSToCustomer As Boolean, ByVal CRITICITE As String, ByVal STATUT As String, ByVal user_doc As String, ByVal user_statut As String, ByVal BANETTE As String) As TBL_REP_CMDCLIENTRow
            ' NewRow returns a detached typed row with every column at its default. No default
            ' values are set in InitClass, so every column starts as DBNull.
            Dim rowTBL_REP_CMDCLIENTRow As TBL_REP_CMDCLIENTRow = CType(Me.NewRow, TBL_REP_CMDCLIENTRow)
            ' Values are assigned by position, so this list must stay in the same order as the
            ' columns added in InitClass. Moving a column there without moving its value here puts
            ' values in the wrong columns or fails the type conversion. The value-type parameters
            ' mean this overload cannot leave an integer, date or Boolean column null; for that,
            ' use NewTBL_REP_CMDCLIENTRow, set fields, call the SetXNull methods, then add the
            ' row.
            Dim columnValuesArray() As Object = New Object() {ID, IDCRITICITE, IDCLIENT, IDSITE, IDSTATUT, IDNUMDOC, IDMODEPAIEMENT, IDDELAISPAIEMENT, IDTVA, IDDEVISE, IDBANETTE, IDCHOIXCLIENT, COMMENTAIRE, REFCLIENT, DATECMD, DATERECEPTIONCMD, NUMDOC, OPERATEUR, MAILOPERATEUR, PARTIEL, IDUSER_DOC, IDUSER_STATUT, QUOTE, CUST_ACKNOWLEDGMENT, DSToRepairShop, DSToCustomer, CRITICITE, STATUT, user_doc, user_statut, BANETTE}
            ' ItemArray is assigned by position. Index 14 of the array, DATECMD, lands in the
            ' fifteenth column, "DATECMD". A string parameter passed as Nothing leaves that column
            ' at its default instead of storing a value.
            rowTBL_REP_CMDCLIENTRow.ItemArray = columnValuesArray
            ' Adding the row raises the row-change events, so TBL_REP_CMDCLIENTRowChanging and
            ' TBL_REP_CMDCLIENTRowChanged fire for the Add before this method returns.
            Me.Rows.Add(rowTBL_REP_CMDCLIENTRow)
            Return rowTBL_REP_CMDCLIENTRow
        End Function

        ''' <summary>
        ''' Enumerates Rows as untyped objects, so For Each over the table yields DataRow items,
        ''' including Deleted rows. Callers cast to TBL_REP_CMDCLIENTRow as DoValidation does.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' Copies the table's schema without its rows. The cast holds because the base Clone
        ''' obtains its new instance from CreateInstance below.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As DataTable
            Dim cln As TBL_REP_CMDCLIENTDataTable = CType(MyBase.Clone, TBL_REP_CMDCLIENTDataTable)
            ' Rebinds the clone's column fields to the clone's own columns instead of leaving them
            ' unset.
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The base table calls this override whenever it needs a new instance of the same kind,
        ''' such as in Clone. Returning the typed class keeps typed rows and fields in copies.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As DataTable
            ' The new instance comes from the public constructor, so it already has all 31 columns
            ' before the base class copies anything into it.
            Return New TBL_REP_CMDCLIENTDataTable()
        End Function

        ''' <summary>
        ''' Rebinds all 31 column fields by looking each column up by name. It is called after
        ''' Clone, deserialization and dataset-level Merge or Reset, where the column objects may
        ''' have been replaced.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            ' A column missing from Columns makes its field Nothing, and no error is raised here.
            ' The failure shows up later, when a typed property or a check uses that field.
            Me.columnID = MyBase.Columns("ID")
            Me.columnIDCRITICITE = MyBase.Columns("IDCRITICITE")
            Me.columnIDCLIENT = MyBase.Columns("IDCLIENT")
            Me.columnIDSITE = MyBase.Columns("IDSITE")
            Me.columnIDSTATUT = MyBase.Columns("IDSTATUT")
            Me.columnIDNUMDOC = MyBase.Columns("IDNUMDOC")
            Me.columnIDMODEPAIEMENT = MyBase.Columns("IDMODEPAIEMENT")
            Me.columnIDDELAISPAIEMENT = MyBase.Columns("IDDELAISPAIEMENT")
            Me.columnIDTVA = MyBase.Columns("IDTVA")
            Me.columnIDDEVISE = MyBase.Columns("IDDEVISE")
            Me.columnIDBANETTE = MyBase.Columns("IDBANETTE")
            Me.columnIDCHOIXCLIENT = MyBase.Columns("IDCHOIXCLIENT")
            Me.columnCOMMENTAIRE = MyBase.Columns("COMMENTAIRE")
            Me.columnREFCLIENT = MyBase.Columns("REFCLIENT")
            Me.columnDATECMD = MyBase.Columns("DATECMD")
            Me.columnDATERECEPTIONCMD = MyBase.Columns("DATERECEPTIONCMD")
            Me.columnNUMDOC = MyBase.Columns("NUMDOC")
            Me.columnOPERATEUR = MyBase.Columns("OPERATEUR")
            Me.columnMAILOPERATEUR = MyBase.Columns("MAILOPERATEUR")
            Me.columnPARTIEL = MyBase.Columns("PARTIEL")
            Me.columnIDUSER_DOC = MyBase.Columns("IDUSER_DOC")
            Me.columnIDUSER_STATUT = MyBase.Columns("IDUSER_STATUT")
            Me.columnQUOTE = MyBase.Columns("QUOTE")
            Me.columnCUST_ACKNOWLEDGMENT = MyBase.Columns("CUST_ACKNOWLEDGMENT")
            Me.columnDSToRepairShop = MyBase.Columns("DSToRepairShop")
            Me.columnDSToCustomer = MyBase.Columns("DSToCustomer")
            Me.columnCRITICITE = MyBase.Columns("CRITICITE")
            Me.columnSTATUT = MyBase.Columns("STATUT")
            Me.columnuser_doc = MyBase.Columns("user_doc")
            Me.columnuser_statut = MyBase.Columns("user_statut")
            Me.columnBANETTE = MyBase.Columns("BANETTE")
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            ' The order in which columns are added here sets their positions, which
            ' AddTBL_REP_CMDCLIENTRow relies on. No column is made required or unique, so the
            ' required-field rules live only in DoValidation.
            Me.columnID = New DataColumn("ID", GetType(Integer), Nothing, System.Data.MappingType.Element)
            ' Adding a column to Columns makes it part of this table. A second column with the
            ' same name would be rejected by the collection.
            MyBase.Columns.Add(Me.columnID)
            Me.columnIDCRITICITE = New DataColumn("IDCRITICITE", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCRITICITE)
            Me.columnIDCLIENT = New DataColumn("IDCLIENT", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCLIENT)
            Me.columnIDSITE = New DataColumn("IDSITE", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDSITE)
            Me.columnIDSTATUT = New DataColumn("IDSTATUT", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDSTATUT)
            Me.columnIDNUMDOC = New DataColumn("IDNUMDOC", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDNUMDOC)
            Me.columnIDMODEPAIEMENT = New DataColumn("IDMODEPAIEMENT", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDMODEPAIEMENT)
            Me.columnIDDELAISPAIEMENT = New DataColumn("IDDELAISPAIEMENT", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDELAISPAIEMENT)
            Me.columnIDTVA = New DataColumn("IDTVA", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDTVA)
            Me.columnIDDEVISE = New DataColumn("IDDEVISE", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDEVISE)
            Me.columnIDBANETTE = New DataColumn("IDBANETTE", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDBANETTE)
            Me.columnIDCHOIXCLIENT = New DataColumn("IDCHOIXCLIENT", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCHOIXCLIENT)
            ' String columns start at this point. Their getters, like the others, throw on DBNull
            ' rather than returning Nothing.
            Me.columnCOMMENTAIRE = New DataColumn("COMMENTAIRE", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMMENTAIRE)
            Me.columnREFCLIENT = New DataColumn("REFCLIENT", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREFCLIENT)
            ' Date columns store System.DateTime. AddTBL_REP_CMDCLIENTRow cannot leave them null,
            ' but SetDATECMDNull and SetDATERECEPTIONCMDNull can clear them afterwards.
            Me.columnDATECMD = New DataColumn("DATECMD", GetType(Date), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATECMD)
            Me.columnDATERECEPTIONCMD = New DataColumn("DATERECEPTIONCMD", GetType(Date), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATERECEPTIONCMD)
            Me.columnNUMDOC = New DataColumn("NUMDOC", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMDOC)
            Me.columnOPERATEUR = New DataColumn("OPERATEUR", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOPERATEUR)
            Me.columnMAILOPERATEUR = New DataColumn("MAILOPERATEUR", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMAILOPERATEUR)
            ' Boolean column with no default value. A new row holds DBNull here until a value is
            ' assigned, so reading PARTIEL on a fresh row throws.
            Me.columnPARTIEL = New DataColumn("PARTIEL", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPARTIEL)
            Me.columnIDUSER_DOC = New DataColumn("IDUSER_DOC", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDUSER_DOC)
            Me.columnIDUSER_STATUT = New DataColumn("IDUSER_STATUT", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDUSER_STATUT)
            Me.columnQUOTE = New DataColumn("QUOTE", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQUOTE)
            Me.columnCUST_ACKNOWLEDGMENT = New DataColumn("CUST_ACKNOWLEDGMENT", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUST_ACKNOWLEDGMENT)
            Me.columnDSToRepairShop = New DataColumn("DSToRepairShop", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDSToRepairShop)
            Me.columnDSToCustomer = New DataColumn("DSToCustomer", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDSToCustomer)
            Me.columnCRITICITE = New DataColumn("CRITICITE", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCRITICITE)
            Me.columnSTATUT = New DataColumn("STATUT", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTATUT)
            Me.columnuser_doc = New DataColumn("user_doc", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnuser_doc)
            Me.columnuser_statut = New DataColumn("user_statut", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnuser_statut)
            Me.columnBANETTE = New DataColumn("BANETTE", GetType(String), Nothing, System.Data.MappingType.Element)
            ' BANETTE is the last column added, giving it position 30, which matches the last
            ' entry of the value array in AddTBL_REP_CMDCLIENTRow.
            MyBase.Columns.Add(Me.columnBANETTE)
        End Sub

        ''' <summary>
        ''' The returned row is detached: it is not in Rows, DoValidation does not see it, and no
        ''' row events fire until it is passed to AddTBL_REP_CMDCLIENTRow.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewTBL_REP_CMDCLIENTRow() As TBL_REP_CMDCLIENTRow
            Return CType(Me.NewRow, TBL_REP_CMDCLIENTRow)
        End Function

        ''' <summary>
        ''' The base table calls this override to create every row, including rows made by NewRow,
        ''' Clone and merges. That is what makes the typed casts elsewhere succeed.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New TBL_REP_CMDCLIENTRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base table which class its rows belong to, matching the type created by
        ''' NewRowFromBuilder.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(TBL_REP_CMDCLIENTRow)
        End Function

        ''' <summary>
        ''' Fires after a row has changed, such as after an Add, a value assignment outside an edit,
        ''' or EndEdit. The typed event carries the same action as the base event.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handlers run first, so plain DataTable event listeners are notified before
            ' the typed event.
            MyBase.OnRowChanged(e)
            ' The check avoids building event arguments when no typed handler is attached.
            If (Not (Me.TBL_REP_CMDCLIENTRowChangedEvent) Is Nothing) Then
                ' A new event argument object is allocated on each raise. Handlers see the row in
                ' its state after the change.
                RaiseEvent TBL_REP_CMDCLIENTRowChanged(Me, New TBL_REP_CMDCLIENTRowChangeEvent(CType(e.Row, TBL_REP_CMDCLIENTRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Rows changed while the table is loading data may not raise this event, depending on how
        ''' the base class loads.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' Runs before the change is committed; an exception from a handler of either event
            ' stops the change.
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_REP_CMDCLIENTRowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_REP_CMDCLIENTRowChanging(Me, New TBL_REP_CMDCLIENTRowChangeEvent(CType(e.Row, TBL_REP_CMDCLIENTRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised after a row has been marked Deleted. Reading its current values inside a handler
        ''' throws, so handlers should use the action or the row's original version.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_REP_CMDCLIENTRowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_REP_CMDCLIENTRowDeleted(Me, New TBL_REP_CMDCLIENTRowChangeEvent(CType(e.Row, TBL_REP_CMDCLIENTRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' The row is still readable at this point, which makes this the event where a handler can
        ''' inspect values before they become inaccessible.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            ' Called before a row is deleted; the typed event follows the base one.
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_REP_CMDCLIENTRowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_REP_CMDCLIENTRowDeleting(Me, New TBL_REP_CMDCLIENTRowChangeEvent(CType(e.Row, TBL_REP_CMDCLIENTRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveTBL_REP_CMDCLIENTRow(ByVal row As TBL_REP_CMDCLIENTRow)
            ' Rows.Remove drops the row at once instead of marking it Deleted, so a later save
            ' sees no delete for it. Use the row's Delete to have the deletion saved.
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Named by the XmlSchemaProviderAttribute on the table class. It describes the table as an
        ''' optional inline schema followed by one diffgram, and adds the dataset schema to xs.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            ' A whole dataset instance is built so the table's schema type can reference the
            ' dataset namespace and its generated schema.
            Dim ds As DTS_TestErrorProvider01 = New DTS_TestErrorProvider01()
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            ' The first wildcard takes an optional inline schema of any length; MaxOccurs set to
            ' Decimal.MaxValue stands for unbounded in the schema object model.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            ' The second wildcard requires exactly one diffgram element, the form in which a
            ' DataTable writes its rows.
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            ' Fixed attributes carry the dataset namespace and the typed table's class name with
            ' the schema type.
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            ' attribute1 records the namespace of the generated dataset as a fixed value, so a
            ' reader of the schema can match it with the dataset schema added to xs.
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            ' The class name recorded here is a fixed string. Renaming the class without changing
            ' this string makes the schema name a class that no longer exists.
            attribute2.FixedValue = "TBL_REP_CMDCLIENTDataTable"
            type.Attributes.Add(attribute2)
            ' The sequence is attached last, after both wildcards and both attributes are in
            ' place.
            type.Particle = sequence
            Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Same duplicate check as GetTypedDataSetSchema: an identical schema already in the
            ' set is not added again.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As MemoryStream = New MemoryStream()
                Dim s2 As MemoryStream = New MemoryStream()
                Try
                    Dim schema As System.Xml.Schema.XmlSchema = Nothing
                    ' This schema is serialized once, before the loop, and each registered
                    ' candidate is compared against these bytes.
                    dsSchema.Write(s1)
                    Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, System.Xml.Schema.XmlSchema)
                        ' s2 is cut back to zero length for each candidate, so its length reflects
                        ' only the candidate just written.
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            ' Treated as a match, so the type is returned without adding dsSchema.
                            ' The Finally block closes both streams.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            ' Runs when the namespace is not yet in xs or no registered schema compared equal.
            xs.Add(dsSchema)
            Return type
        End Function

        ''' <summary>
        ''' Marks or clears the REFCLIENT error on one row. For example, REFCLIENT = "" sets the
        ''' message, REFCLIENT = "A12" clears it, and a row holding DBNull is flagged without
        ''' reading the string.
        ''' </summary>
        Private Sub checkRefCustomer(ByVal row As TBL_REP_CMDCLIENTRow)
            ' OrElse stops before reading REFCLIENT when it is DBNull; the typed getter would
            ' throw StrongTypingException on that value. An empty string also counts as missing,
            ' but a string of spaces passes.
            If row.IsREFCLIENTNull OrElse row.REFCLIENT = "" Then
                ' SetColumnError makes the row's HasErrors True, and GetColumnError for REFCLIENT
                ' returns this message until it is cleared.
                row.SetColumnError(Me.REFCLIENTColumn.ColumnName, "Customer References is compulsory")
            Else
                ' Setting an empty message clears this column's error, so a row fixed since the
                ' last validation loses the mark. The row's other column errors are left alone.
                row.SetColumnError(Me.REFCLIENTColumn.ColumnName, "")
            End If

        End Sub

        ''' <summary>
        ''' Marks the criticality field when IDCRITICITE holds no value. Because IDCRITICITE is an
        ''' integer column, only DBNull fails this test; zero or any other number passes.
        ''' </summary>
        Private Sub check(ByVal row As TBL_REP_CMDCLIENTRow)
            ' IsIDCRITICITENull is tested before any value is read, so a null IDCRITICITE never
            ' reaches the throwing getter. Example: IDCRITICITE = 0 clears the CRITICITE error,
            ' while DBNull sets it.
            If row.IsIDCRITICITENull Then
                row.SetColumnError(Me.CRITICITEColumn.ColumnName, "Criticite is compulsory")
            Else
                ' Clearing uses the same column as setting, so a valid IDCRITICITE removes exactly
                ' the message an earlier run placed on CRITICITE.
                row.SetColumnError(Me.CRITICITEColumn.ColumnName, "")
            End If

        End Sub

        ''' <summary>
        ''' Applies the same missing-or-empty rule to COMMENTAIRE as checkRefCustomer applies to
        ''' REFCLIENT. Example: " " passes, "" and DBNull fail.
        ''' </summary>
        Private Sub checkCommentaire(ByVal row As TBL_REP_CMDCLIENTRow)
            If row.IsCOMMENTAIRENull OrElse row.COMMENTAIRE = "" Then
                ' The message is stored on the COMMENTAIRE column, separate from the REFCLIENT and
                ' CRITICITE errors, so one row can carry all three at once.
                row.SetColumnError(Me.COMMENTAIREColumn.ColumnName, "Comment is compulsory")
            Else
                row.SetColumnError(Me.COMMENTAIREColumn.ColumnName, "")
            End If

        End Sub

        Private Sub TBL_REP_CMDCLIENTDataTable_ColumnChanged(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanged

        End Sub

        ''' <summary>
        ''' Runs the three checks on every row in Rows that is not deleted; an empty table does nothing. Nothing is
        ''' thrown, so callers must read HasErrors or GetErrors on the rows afterwards. Each check
        ''' writes only its own column's error, so the order of the calls does not change the
        ''' result, and running again replaces earlier messages.
        ''' </summary>
        Public Overloads Sub DoValidation()
            Dim row As TBL_REP_CMDCLIENTRow
            ' For Each casts each DataRow to the typed row. This always succeeds because every row
            ' is created by NewRowFromBuilder.
            For Each row In Me.Rows
                ' Deleted rows are skipped because reading their current values would throw. Rows
                ' that are Added, Modified or Unchanged are all checked. Example: a row with
                ' REFCLIENT "", COMMENTAIRE "x" and IDCRITICITE DBNull ends with errors on
                ' REFCLIENT and CRITICITE only.
                If row.RowState <> DataRowState.Deleted Then
                    checkRefCustomer(row)
                    checkCommentaire(row)
                    check(row)
                End If
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Typed row with one strongly typed property per column, plus paired IsXNull and SetXNull
    ''' methods. Getters throw StrongTypingException on DBNull, so nullable columns must be tested
    ''' with IsXNull first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class TBL_REP_CMDCLIENTRow
        Inherits DataRow

        ''' <summary>
        ''' Cached typed owner table, set once in the constructor. Every accessor reaches its column
        ''' through it.
        ''' </summary>
        Private tableTBL_REP_CMDCLIENT As TBL_REP_CMDCLIENTDataTable

        ''' <summary>
        ''' The base class creates rows only through NewRowFromBuilder, which is the sole caller
        ''' here, so callers obtain rows from NewTBL_REP_CMDCLIENTRow or NewRow instead.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As DataRowBuilder)
            ' The builder ties the row to its table, so Me.Table is available on the very next
            ' line.
            MyBase.New(rb)
            ' Keeps a typed reference to the owning table so the accessors can reach the column
            ' fields without casting each time.
            Me.tableTBL_REP_CMDCLIENT = CType(Me.Table, TBL_REP_CMDCLIENTDataTable)
        End Sub

        ''' <summary>
        ''' Integer property for ID. The setter accepts any Integer; no range or uniqueness rule is
        ''' applied, since InitClass defines no key or constraint on this column.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ID() As Integer
            Get
                Try
                    ' A DBNull value fails the cast, and the error is rethrown as
                    ' StrongTypingException naming the column. Call IsIDNull before reading when
                    ' the value may be missing.
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDColumn), Integer)
                Catch e As InvalidCastException
                    ' The message is fixed French text naming the column and table. The original
                    ' InvalidCastException is kept as the inner exception.
                    Throw New StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                ' Assigning to a row that belongs to the table outside BeginEdit raises the change
                ' events right away, so the typed RowChanging and RowChanged events fire for each
                ' assignment.
                Me(Me.tableTBL_REP_CMDCLIENT.IDColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' IDCRITICITE is the value tested by check. Assigning any integer, including 0, makes the
        ''' next DoValidation clear the CRITICITE error.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDCRITICITE() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDCRITICITEColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'IDCRITICITE' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_CMDCLIENT.IDCRITICITEColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDCLIENT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDCLIENTColumn), Integer)
                Catch e As InvalidCastException
                    ' The message is split across two literals joined with an ampersand. The
                    ' joined text has the same form as the other columns' messages.
                    Throw New StrongTypingException("La valeur pour la colonne 'IDCLIENT' dans la table 'TBL_REP_CMDCLIENT' est DBNull" & _
                            ".", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_CMDCLIENT.IDCLIENTColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDSITE() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDSITEColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'IDSITE' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_CMDCLIENT.IDSITEColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDSTATUT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDSTATUTColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'IDSTATUT' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_CMDCLIENT.IDSTATUTColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDNUMDOC() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDNUMDOCColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'IDNUMDOC' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_CMDCLIENT.IDNUMDOCColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDMODEPAIEMENT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDMODEPAIEMENTColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'IDMODEPAIEMENT' dans la table 'TBL_REP_CMDCLIENT' est DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_CMDCLIENT.IDMODEPAIEMENTColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDDELAISPAIEMENT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDDELAISPAIEMENTColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'IDDELAISPAIEMENT' dans la table 'TBL_REP_CMDCLIENT' est DB" & _
                            "Null.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_CMDCLIENT.IDDELAISPAIEMENTColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDTVA() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDTVAColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'IDTVA' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_CMDCLIENT.IDTVAColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDDEVISE() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDDEVISEColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'IDDEVISE' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_CMDCLIENT.IDDEVISEColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDBANETTE() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDBANETTEColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'IDBANETTE' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_CMDCLIENT.IDBANETTEColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDCHOIXCLIENT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDCHOIXCLIENTColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'IDCHOIXCLIENT' dans la table 'TBL_REP_CMDCLIENT' est DBNul" & _
                            "l.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_CMDCLIENT.IDCHOIXCLIENTColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property COMMENTAIRE() As String
            Get
                Try
                    ' String getters also throw on DBNull rather than returning Nothing or an
                    ' empty string; check IsCOMMENTAIRENull first.
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.COMMENTAIREColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'COMMENTAIRE' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_CMDCLIENT.COMMENTAIREColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' REFCLIENT is the value tested by checkRefCustomer, where both DBNull and "" count as
        ''' missing.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property REFCLIENT() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.REFCLIENTColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'REFCLIENT' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_CMDCLIENT.REFCLIENTColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Stored as System.DateTime. Any DateTime value is accepted, and no rule here orders
        ''' DATECMD against DATERECEPTIONCMD.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DATECMD() As Date
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.DATECMDColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'DATECMD' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableTBL_REP_CMDCLIENT.DATECMDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DATERECEPTIONCMD() As Date
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.DATERECEPTIONCMDColumn), Date)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'DATERECEPTIONCMD' dans la table 'TBL_REP_CMDCLIENT' est DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableTBL_REP_CMDCLIENT.DATERECEPTIONCMDColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NUMDOC() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.NUMDOCColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'NUMDOC' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_CMDCLIENT.NUMDOCColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property OPERATEUR() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.OPERATEURColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'OPERATEUR' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_CMDCLIENT.OPERATEURColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MAILOPERATEUR() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.MAILOPERATEURColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'MAILOPERATEUR' dans la table 'TBL_REP_CMDCLIENT' est DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_CMDCLIENT.MAILOPERATEURColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Boolean getters follow the same rule: a new row holds DBNull here, so reading PARTIEL
        ''' before assigning it throws StrongTypingException rather than returning False.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PARTIEL() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.PARTIELColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'PARTIEL' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableTBL_REP_CMDCLIENT.PARTIELColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDUSER_DOC() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDUSER_DOCColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'IDUSER_DOC' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_CMDCLIENT.IDUSER_DOCColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDUSER_STATUT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.IDUSER_STATUTColumn), Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'IDUSER_STATUT' dans la table 'TBL_REP_CMDCLIENT' est DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_CMDCLIENT.IDUSER_STATUTColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property QUOTE() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.QUOTEColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'QUOTE' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_CMDCLIENT.QUOTEColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CUST_ACKNOWLEDGMENT() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.CUST_ACKNOWLEDGMENTColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'CUST_ACKNOWLEDGMENT' dans la table 'TBL_REP_CMDCLIENT' es" & _
                            "t DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_CMDCLIENT.CUST_ACKNOWLEDGMENTColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DSToRepairShop() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.DSToRepairShopColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'DSToRepairShop' dans la table 'TBL_REP_CMDCLIENT' est DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableTBL_REP_CMDCLIENT.DSToRepairShopColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DSToCustomer() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.DSToCustomerColumn), Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'DSToCustomer' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableTBL_REP_CMDCLIENT.DSToCustomerColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' CRITICITE is a separate string column. DoValidation writes the criticality message onto
        ''' it but never reads its value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CRITICITE() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.CRITICITEColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'CRITICITE' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_CMDCLIENT.CRITICITEColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property STATUT() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.STATUTColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'STATUT' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_CMDCLIENT.STATUTColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property user_doc() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.user_docColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'user_doc' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_CMDCLIENT.user_docColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property user_statut() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.user_statutColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'user_statut' dans la table 'TBL_REP_CMDCLIENT' est DBNull" & _
                            ".", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_CMDCLIENT.user_statutColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BANETTE() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_CMDCLIENT.BANETTEColumn), String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("La valeur pour la colonne 'BANETTE' dans la table 'TBL_REP_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_CMDCLIENT.BANETTEColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' IsNull reads the row's default version. On a Deleted row it fails like the getters,
        ''' which is why DoValidation filters those rows out.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDNull()
            ' After this, the ID getter throws until a value is stored again.
            Me(Me.tableTBL_REP_CMDCLIENT.IDColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Used by check. It returns True only for DBNull; any stored integer, including 0, makes
        ''' it False.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDCRITICITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDCRITICITEColumn)
        End Function

        ''' <summary>
        ''' After this call the next DoValidation puts "Criticite is compulsory" on the CRITICITE
        ''' column.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDCRITICITENull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDCRITICITEColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDCLIENTColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDCLIENTNull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDCLIENTColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDSITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDSITEColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDSITENull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDSITEColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDSTATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDSTATUTColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDSTATUTNull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDSTATUTColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDNUMDOCColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDNUMDOCNull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDNUMDOCColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDMODEPAIEMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDMODEPAIEMENTColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDMODEPAIEMENTNull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDMODEPAIEMENTColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDDELAISPAIEMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDDELAISPAIEMENTColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDDELAISPAIEMENTNull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDDELAISPAIEMENTColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDTVANull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDTVAColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDTVANull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDTVAColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDDEVISENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDDEVISEColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDDEVISENull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDDEVISEColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDBANETTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDBANETTEColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDBANETTENull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDBANETTEColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDCHOIXCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDCHOIXCLIENTColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDCHOIXCLIENTNull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDCHOIXCLIENTColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Used by checkCommentaire as the first test, so the COMMENTAIRE getter is never called on
        ''' a null value there.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCOMMENTAIRENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.COMMENTAIREColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCOMMENTAIRENull()
            Me(Me.tableTBL_REP_CMDCLIENT.COMMENTAIREColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Used by checkRefCustomer before it compares the string with "".
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsREFCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.REFCLIENTColumn)
        End Function

        ''' <summary>
        ''' After this call the next DoValidation flags REFCLIENT as missing, the same result as
        ''' storing "".
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetREFCLIENTNull()
            Me(Me.tableTBL_REP_CMDCLIENT.REFCLIENTColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDATECMDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.DATECMDColumn)
        End Function

        ''' <summary>
        ''' This is the only typed way to make DATECMD null, since AddTBL_REP_CMDCLIENTRow takes the
        ''' date as a non-nullable value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDATECMDNull()
            Me(Me.tableTBL_REP_CMDCLIENT.DATECMDColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDATERECEPTIONCMDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.DATERECEPTIONCMDColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDATERECEPTIONCMDNull()
            Me(Me.tableTBL_REP_CMDCLIENT.DATERECEPTIONCMDColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.NUMDOCColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetNUMDOCNull()
            Me(Me.tableTBL_REP_CMDCLIENT.NUMDOCColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsOPERATEURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.OPERATEURColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetOPERATEURNull()
            Me(Me.tableTBL_REP_CMDCLIENT.OPERATEURColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsMAILOPERATEURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.MAILOPERATEURColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetMAILOPERATEURNull()
            Me(Me.tableTBL_REP_CMDCLIENT.MAILOPERATEURColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Lets callers tell an unset PARTIEL apart from False before reading it, because reading
        ''' DBNull throws.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsPARTIELNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.PARTIELColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetPARTIELNull()
            Me(Me.tableTBL_REP_CMDCLIENT.PARTIELColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDUSER_DOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDUSER_DOCColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDUSER_DOCNull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDUSER_DOCColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDUSER_STATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.IDUSER_STATUTColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDUSER_STATUTNull()
            Me(Me.tableTBL_REP_CMDCLIENT.IDUSER_STATUTColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsQUOTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.QUOTEColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetQUOTENull()
            Me(Me.tableTBL_REP_CMDCLIENT.QUOTEColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCUST_ACKNOWLEDGMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.CUST_ACKNOWLEDGMENTColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCUST_ACKNOWLEDGMENTNull()
            Me(Me.tableTBL_REP_CMDCLIENT.CUST_ACKNOWLEDGMENTColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDSToRepairShopNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.DSToRepairShopColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDSToRepairShopNull()
            Me(Me.tableTBL_REP_CMDCLIENT.DSToRepairShopColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDSToCustomerNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.DSToCustomerColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDSToCustomerNull()
            Me(Me.tableTBL_REP_CMDCLIENT.DSToCustomerColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Tests the string CRITICITE column. DoValidation does not use it; its criticality rule
        ''' looks only at IsIDCRITICITENull.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCRITICITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.CRITICITEColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCRITICITENull()
            Me(Me.tableTBL_REP_CMDCLIENT.CRITICITEColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsSTATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.STATUTColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetSTATUTNull()
            Me(Me.tableTBL_REP_CMDCLIENT.STATUTColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isuser_docNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.user_docColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setuser_docNull()
            Me(Me.tableTBL_REP_CMDCLIENT.user_docColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isuser_statutNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.user_statutColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setuser_statutNull()
            Me(Me.tableTBL_REP_CMDCLIENT.user_statutColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBANETTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDCLIENT.BANETTEColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBANETTENull()
            ' Stores DBNull in BANETTE. The BANETTE getter then throws until a value is assigned
            ' again.
            Me(Me.tableTBL_REP_CMDCLIENT.BANETTEColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Event data for the four typed row events. It carries the typed row and the action passed in
    ''' by the table's OnRow overrides.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class TBL_REP_CMDCLIENTRowChangeEvent
        Inherits EventArgs

        ''' <summary>
        ''' The row is held by reference, so a handler sees its live state, not a snapshot taken
        ''' when the event was raised.
        ''' </summary>
        Private eventRow As TBL_REP_CMDCLIENTRow

        ''' <summary>
        ''' The action reported by the base event, such as Add, Change, Commit or Delete, passed
        ''' through unchanged.
        ''' </summary>
        Private eventAction As DataRowAction

        ''' <summary>
        ''' Both values are fixed at construction. The properties below are read-only, so handlers
        ''' cannot replace them.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As TBL_REP_CMDCLIENTRow, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As TBL_REP_CMDCLIENTRow
            Get
                ' Returns the same typed row the table is changing or deleting, not a copy.
                Return Me.eventRow
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As DataRowAction
            Get
                ' Returns the action exactly as the base DataRowChangeEventArgs reported it.
                Return Me.eventAction
            End Get
        End Property
    End Class

End Class
