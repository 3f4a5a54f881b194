' Holds one in-memory table of 24 typed columns (integers, strings, dates and decimals) inside a
' DataSet subclass, and gives callers typed access to its rows. The outer class creates and
' registers the table in InitClass, keeps a cached reference to it, and rebuilds that reference
' through InitVars whenever the schema is reloaded, cloned or deserialized, or a table or relation
' is removed. The nested table class creates its columns once, caches each DataColumn in a field,
' builds rows of the nested row class, and re-raises the base row events as typed events carrying
' a TBL_STAT_DELAY_SYNOPTICRowChangeEvent. The row class reads and writes cells through those
' cached column fields, so any path that replaces columns must call InitVars before rows are used.
' Both XML schema providers add the DataSet schema to a schema set unless a byte-identical schema
' is already there.
Option Strict Off
Option Explicit On

'''<summary>
'''Represente un DataSet fortement typé.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
 Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.ComponentModel.ToolboxItem(True), _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"), _
 Global.System.Xml.Serialization.XmlRootAttribute("dts_stat_sales_synoptic_detail"), _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")> _
Public Class dts_stat_sales_synoptic_detail
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Cached reference to the single typed table, set by InitClass on construction and rebound by
    ''' InitVars after any schema reload. It is Nothing when Tables has no table named
    ''' TBL_STAT_DELAY_SYNOPTIC.
    ''' </summary>
    Private tableTBL_STAT_DELAY_SYNOPTIC As TBL_STAT_DELAY_SYNOPTICDataTable

    ''' <summary>
    ''' Backing value for the overridden SchemaSerializationMode property. It starts as
    ''' IncludeSchema, InitClass assigns the same value again, and Clone copies it onto the copy
    ''' because the base clone does not know this private field.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    ''' <summary>
    ''' Builds an empty DataSet with its one table. BeginInit and EndInit bracket the schema setup.
    ''' The collection-change handlers are attached only after InitClass, so adding the table there
    ''' does not reach SchemaChanged, while later removals of tables or relations do.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Deserialization constructor. The base call passes False so the base does not build the
    ''' schema itself; this constructor then takes one of two paths, depending on whether the
    ''' payload is binary or carries an XML schema string.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
   Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        ' Binary payload: only the cached table field is rebound here (False skips the table's own
        ' InitVars), the schema-change handlers are attached, and the constructor returns before
        ' any XML schema handling.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema travels as an XML string under the key XmlSchema, read before the mode is
        ' checked because both branches below parse it.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' With IncludeSchema the schema is first read into a throwaway DataSet, so the table can
        ' be recreated as the typed class instead of arriving as a plain DataTable.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("TBL_STAT_DELAY_SYNOPTIC")) Is Nothing) Then
                ' The typed table built from the plain one copies only table-level settings and
                ' has no columns yet; the Merge below supplies them. If the schema has no table of
                ' that name, nothing is added.
                MyBase.Tables.Add(New TBL_STAT_DELAY_SYNOPTICDataTable(ds.Tables("TBL_STAT_DELAY_SYNOPTIC")))
            End If
            ' DataSet-level settings are copied before Merge, so the merged schema lands under the
            ' same name, prefix, namespace, locale, case rule and constraint setting.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with preserveChanges False and MissingSchemaAction.Add copies the columns from
            ' the throwaway DataSet into the empty typed table; InitVars then binds the cached
            ' table and column fields to those new columns. Swapping these two calls would leave
            ' every column field Nothing.
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' ExcludeSchema payload: the schema string is read directly into this instance instead
            ' of through a temporary DataSet.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema is in place, since it is read into the columns
        ' that now exist.
        Me.GetSerializationData(info, context)
        ' Handlers are attached last, so the table added during deserialization does not pass
        ' through SchemaChanged.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Typed accessor for the single table. It returns the cached field, so it reflects the Tables
    ''' collection as of the last InitVars call.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property TBL_STAT_DELAY_SYNOPTIC() As TBL_STAT_DELAY_SYNOPTICDataTable
        Get
            Return Me.tableTBL_STAT_DELAY_SYNOPTIC
        End Get
    End Property

    ''' <summary>
    ''' Overridden so the mode is held in this class's own field; InitClass sets it to IncludeSchema
    ''' and Clone carries it to the copy.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.BrowsableAttribute(True), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As Global.System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Shadows the base collection only to change its designer serialization visibility; it returns
    ''' the same collection object as the base.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    ''' <summary>
    ''' Same as Tables: hidden from designer serialization, returning the base relations collection
    ''' unchanged.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Called by the base when the derived schema must be rebuilt; it repeats the constructor's
    ''' BeginInit, InitClass, EndInit sequence but attaches no schema-change handlers.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Casts the base copy back to this class, relying on the base to return an instance of the
    ''' runtime type. InitVars then points the cached table and column fields at the copy's own
    ''' objects, and the serialization mode is copied by hand because it lives in a private field.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dts_stat_sales_synoptic_detail = CType(MyBase.Clone, dts_stat_sales_synoptic_detail)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    ''' <summary>
    ''' Returning False keeps designers from writing out the Tables collection, whose content
    ''' InitClass recreates on construction.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Returning False keeps designers from writing out the Relations collection; this schema
    ''' defines no relations.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Reads this DataSet for XML serialization. With an inline schema, existing content is cleared
    ''' and the document is read into a temporary DataSet carrying both schema and rows, which Merge
    ''' then moves into a fresh typed table. Without one, the XML is read straight into the current
    ''' schema.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset removes the current tables, so the typed table is re-added below from the
            ' document instead of being duplicated.
            Me.Reset()
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            ' If the document has no table of that name, nothing is added and the InitVars call
            ' below leaves the cached table field Nothing.
            If (Not (ds.Tables("TBL_STAT_DELAY_SYNOPTIC")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_STAT_DELAY_SYNOPTICDataTable(ds.Tables("TBL_STAT_DELAY_SYNOPTIC")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Here Merge brings rows as well as columns, because the temporary DataSet was filled
            ' with ReadXml, not just ReadXmlSchema.
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' The document is read into the existing typed table; InitVars afterwards rebinds the
            ' cached fields to whatever tables and columns the read left in place.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Produces the schema object for XML serialization: the schema is written to a memory stream,
    ''' the stream is rewound to position 0 and parsed back. Without the rewind the reader would
    ''' start at the end of the stream.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Rebinds the table field and then the table's column fields; called after every operation
    ''' that may replace the schema objects.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' With initTable False only the table reference is refreshed, the form used by the binary
    ''' deserialization path. The name lookup gives Nothing when no table has that name, and the
    ''' check below then skips the column rebinding. A plain DataTable with that name would make the
    ''' cast throw InvalidCastException.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableTBL_STAT_DELAY_SYNOPTIC = CType(MyBase.Tables("TBL_STAT_DELAY_SYNOPTIC"), TBL_STAT_DELAY_SYNOPTICDataTable)
        If (initTable = True) Then
            If (Not (Me.tableTBL_STAT_DELAY_SYNOPTIC) Is Nothing) Then
                Me.tableTBL_STAT_DELAY_SYNOPTIC.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the fixed DataSet name and an empty prefix, turns constraint checks on and creates the
    ''' one typed table. This schema declares no keys or relations, so enforcement has nothing to
    ''' check unless constraints are added at run time.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        Me.DataSetName = "dts_stat_sales_synoptic_detail"
        Me.Prefix = ""
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_STAT_DELAY_SYNOPTIC = New TBL_STAT_DELAY_SYNOPTICDataTable
        MyBase.Tables.Add(Me.tableTBL_STAT_DELAY_SYNOPTIC)
    End Sub

    ''' <summary>
    ''' Keeps designers from serializing the table property, whose table InitClass rebuilds.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeTBL_STAT_DELAY_SYNOPTIC() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Handles changes to both the table and relation collections. Only Remove actions rebind the
    ''' cached fields, so after the table is removed the TBL_STAT_DELAY_SYNOPTIC property returns
    ''' Nothing; Add and Refresh actions leave the fields as they are.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Schema provider named in the class attribute. It returns a complex type whose content is any
    ''' element in this DataSet's namespace, and adds the full DataSet schema to the set unless an
    ''' identical schema for the same target namespace is already there.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A fresh instance is built only to read its namespace and its schema.
        Dim ds As dts_stat_sales_synoptic_detail = New dts_stat_sales_synoptic_detail
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Schemas are compared by serialized bytes: the new schema is written once to s1, and each
        ' existing schema in the same namespace is written to s2 after s2 is emptied.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
            Try
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Streams of different lengths cannot match, so the byte loop runs only on
                    ' equal sizes. Example: two 900-byte schemas that differ at offset 300 stop
                    ' the loop with s1.Position at 301, short of 900, and the search moves on; if
                    ' all bytes agree, s1.Position reaches 900 and the type is returned without
                    ' adding a duplicate.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                ' Both streams are closed in Finally, so the early Return inside the loop still
                ' releases them.
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        ' Reached when the namespace is new to the set or no existing schema matched byte for
        ' byte.
        xs.Add(dsSchema)
        Return type
    End Function

    ''' <summary>
    ''' Signature shared by the four typed row events of the table class.
    ''' </summary>
    Public Delegate Sub TBL_STAT_DELAY_SYNOPTICRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_STAT_DELAY_SYNOPTICRowChangeEvent)

    '''<summary>
    '''Represente la table TBL_STAT_DELAY_SYNOPTIC.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Public Class TBL_STAT_DELAY_SYNOPTICDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable


        ''' <summary>
        ''' Cached column references, one per column, filled by InitClass for a new table and by
        ''' InitVars after clone or deserialization; every row property reads its cell through one
        ''' of these.
        ''' </summary>
        Private columnidcmdclient As Global.System.Data.DataColumn

        Private columnidclient As Global.System.Data.DataColumn

        Private columnidsite As Global.System.Data.DataColumn

        Private columnidlgncmdclient As Global.System.Data.DataColumn

        Private columnCUSTOMER_CODE As Global.System.Data.DataColumn

        Private columnCUSTOMER_NAME As Global.System.Data.DataColumn

        ''' <summary>
        ''' Field for the column whose data name is REQ#; the field and property names carry _REQ_,
        ''' but lookups by string must use REQ#.
        ''' </summary>
        Private column_REQ_ As Global.System.Data.DataColumn

        Private columnDATE_REQ As Global.System.Data.DataColumn

        Private columnCUST_ORDER_DATE As Global.System.Data.DataColumn

        Private columnLATEST_ORDER_ACK_SENT_ON As Global.System.Data.DataColumn

        Private columnPRIORITY As Global.System.Data.DataColumn

        Private columnPN As Global.System.Data.DataColumn

        ''' <summary>
        ''' QTY and QTY_SHIPPED are the two Decimal columns; the other numeric columns hold Integer.
        ''' </summary>
        Private columnQTY As Global.System.Data.DataColumn

        Private columnQTY_SHIPPED As Global.System.Data.DataColumn

        Private columnLATEST_SHIPPING_DATE As Global.System.Data.DataColumn

        Private columnNB_OF_SHIPPING As Global.System.Data.DataColumn

        Private columnREQ_EXPECTED_LEADTIME As Global.System.Data.DataColumn

        Private columnREAL_RECORDED_LEADTIME As Global.System.Data.DataColumn

        Private columnNBDAYS_OF_DELAY As Global.System.Data.DataColumn

        Private columnDELAY_IN_ORDER_FORCAST As Global.System.Data.DataColumn

        Private columnDELAY_IN_ORDER_TAKING As Global.System.Data.DataColumn

        Private columnDELAY_IN_PURCHASE_PROCESS As Global.System.Data.DataColumn

        Private columnDELAY_IN_SUPPLIER As Global.System.Data.DataColumn

        Private columnDELAY_IN_DISPATCHING_PROCESS As Global.System.Data.DataColumn

        ''' <summary>
        ''' Builds a standalone table with its name and all 24 columns. The name set here is the one
        ''' the DataSet's InitVars looks up.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "TBL_STAT_DELAY_SYNOPTIC"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Wraps the settings of a plain DataTable read from a schema. It copies the table name,
        ''' prefix and minimum capacity, and copies case sensitivity, locale and namespace only
        ''' where they differ from the source's DataSet, so matching values keep following this
        ''' DataSet. No columns are created here. The source must belong to a DataSet, since
        ''' table.DataSet is dereferenced.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared through their string form, so two cultures with the same name
            ' count as equal.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        ''' <summary>
        ''' Deserialization constructor for a standalone table: the base restores the content, then
        ''' InitVars binds the cached column fields by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        ''' <summary>
        ''' Integer column at ItemArray position 0 in AddTBL_STAT_DELAY_SYNOPTICRow; like every
        ''' column accessor it is Nothing until InitClass or InitVars has run.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idcmdclientColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidcmdclient
            End Get
        End Property

        ''' <summary>
        ''' Integer column at ItemArray position 1.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idclientColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidclient
            End Get
        End Property

        ''' <summary>
        ''' Integer column at ItemArray position 2.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idsiteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidsite
            End Get
        End Property

        ''' <summary>
        ''' Integer column at ItemArray position 3.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idlgncmdclientColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidlgncmdclient
            End Get
        End Property

        ''' <summary>
        ''' String column at ItemArray position 4.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CUSTOMER_CODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUSTOMER_CODE
            End Get
        End Property

        ''' <summary>
        ''' String column at ItemArray position 5.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CUSTOMER_NAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUSTOMER_NAME
            End Get
        End Property

        ''' <summary>
        ''' String column named REQ#, at ItemArray position 6.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property _REQ_Column() As Global.System.Data.DataColumn
            Get
                Return Me.column_REQ_
            End Get
        End Property

        ''' <summary>
        ''' Date column at ItemArray position 7.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DATE_REQColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATE_REQ
            End Get
        End Property

        ''' <summary>
        ''' Date column at ItemArray position 8.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CUST_ORDER_DATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUST_ORDER_DATE
            End Get
        End Property

        ''' <summary>
        ''' Date column at ItemArray position 9.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property LATEST_ORDER_ACK_SENT_ONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLATEST_ORDER_ACK_SENT_ON
            End Get
        End Property

        ''' <summary>
        ''' String column at ItemArray position 10.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property PRIORITYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIORITY
            End Get
        End Property

        ''' <summary>
        ''' String column at ItemArray position 11.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property PNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPN
            End Get
        End Property

        ''' <summary>
        ''' Decimal column at ItemArray position 12.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property QTYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTY
            End Get
        End Property

        ''' <summary>
        ''' Decimal column at ItemArray position 13.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property QTY_SHIPPEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTY_SHIPPED
            End Get
        End Property

        ''' <summary>
        ''' Date column at ItemArray position 14.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property LATEST_SHIPPING_DATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLATEST_SHIPPING_DATE
            End Get
        End Property

        ''' <summary>
        ''' Integer column at ItemArray position 15.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property NB_OF_SHIPPINGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNB_OF_SHIPPING
            End Get
        End Property

        ''' <summary>
        ''' Integer column at ItemArray position 16.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property REQ_EXPECTED_LEADTIMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREQ_EXPECTED_LEADTIME
            End Get
        End Property

        ''' <summary>
        ''' Integer column at ItemArray position 17.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property REAL_RECORDED_LEADTIMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREAL_RECORDED_LEADTIME
            End Get
        End Property

        ''' <summary>
        ''' Integer column at ItemArray position 18.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property NBDAYS_OF_DELAYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNBDAYS_OF_DELAY
            End Get
        End Property

        ''' <summary>
        ''' Integer column at ItemArray position 19.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DELAY_IN_ORDER_FORCASTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDELAY_IN_ORDER_FORCAST
            End Get
        End Property

        ''' <summary>
        ''' Integer column at ItemArray position 20.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DELAY_IN_ORDER_TAKINGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDELAY_IN_ORDER_TAKING
            End Get
        End Property

        ''' <summary>
        ''' Integer column at ItemArray position 21.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DELAY_IN_PURCHASE_PROCESSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDELAY_IN_PURCHASE_PROCESS
            End Get
        End Property

        ''' <summary>
        ''' Integer column at ItemArray position 22.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DELAY_IN_SUPPLIERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDELAY_IN_SUPPLIER
            End Get
        End Property

        ''' <summary>
        ''' Integer column at ItemArray position 23, the last one.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DELAY_IN_DISPATCHING_PROCESSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDELAY_IN_DISPATCHING_PROCESS
            End Get
        End Property

        ''' <summary>
        ''' Row count of the table, equal to Rows.Count.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Typed indexer by position; an index outside 0 to Count-1 fails in the Rows collection
        ''' before the cast runs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Default Public ReadOnly Property Item(ByVal index As Integer) As TBL_STAT_DELAY_SYNOPTICRow
            Get
                Return CType(Me.Rows(index), TBL_STAT_DELAY_SYNOPTICRow)
            End Get
        End Property

        ''' <summary>
        ''' Typed counterparts of the base row events; the On* overrides below raise each one right
        ''' after the base event, with the same row and action.
        ''' </summary>
        Public Event TBL_STAT_DELAY_SYNOPTICRowChanging As TBL_STAT_DELAY_SYNOPTICRowChangeEventHandler
        Public Event TBL_STAT_DELAY_SYNOPTICRowChanged As TBL_STAT_DELAY_SYNOPTICRowChangeEventHandler
        Public Event TBL_STAT_DELAY_SYNOPTICRowDeleting As TBL_STAT_DELAY_SYNOPTICRowChangeEventHandler
        Public Event TBL_STAT_DELAY_SYNOPTICRowDeleted As TBL_STAT_DELAY_SYNOPTICRowChangeEventHandler

        ''' <summary>
        ''' Appends a row built with NewTBL_STAT_DELAY_SYNOPTICRow. Use this path to leave cells
        ''' DBNull, since the other overload takes a value for every column. A row that already
        ''' belongs to a table is rejected by the Rows collection.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddTBL_STAT_DELAY_SYNOPTICRow(ByVal row As TBL_STAT_DELAY_SYNOPTICRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Creates, fills and appends a row in one call. The non-String parameters are value types,
        ''' so none of those cells can be left DBNull through this overload; values are placed by
        ''' position, in the order InitClass adds the columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddTBL_STAT_DELAY_SYNOPTICRow(ByVal idcmdclient As Integer, ByVal idclient As Integer, ByVal idsite As Integer, ByVal idlgncmdclient As Integer, ByVal CUSTOMER_CODE As String, ByVal CUSTOMER_NAME As String, ByVal _REQ_ As String, ByVal DATE_REQ As Date, ByVal CUST_ORDER_DATE As Date, ByVal LATEST_ORDER_ACK_SENT_ON As Date, ByVal PRIORITY As String, ByVal PN As String, ByVal QTY As Decimal, ByVal QTY_SHIPPED As Decimal, ByVal LATEST_SHIPPING_DATE As Date, ByVal NB_OF_SHIPPING As Integer, ByVal REQ_EXPECTED_LEADTIME As Integer, ByVal REAL_RECORDED_LEADTIME As Integer, ByVal NBDAYS_OF_DELAY As Integer, ByVal DELAY_IN_ORDER_FORCAST As Integer, ByVal DELAY_IN_ORDER_TAKING As Integer, ByVal DELAY_IN_PURCHASE_PROCESS As Integer, ByVal DELAY_IN_SUPPLIER As Integer, ByVal DELAY_IN_DISPATCHING_PROCESS As Integer) As TBL_STAT_DELAY_SYNOPTICRow
            Dim rowTBL_STAT_DELAY_SYNOPTICRow As TBL_STAT_DELAY_SYNOPTICRow = CType(Me.NewRow, TBL_STAT_DELAY_SYNOPTICRow)
            ' Array order must match column order: QTY is element 12 and
            ' DELAY_IN_DISPATCHING_PROCESS element 23. Inserting a column in InitClass without
            ' changing this array shifts every later value into the wrong column.
            Dim columnValuesArray() As Object = New Object() {idcmdclient, idclient, idsite, idlgncmdclient, CUSTOMER_CODE, CUSTOMER_NAME, _REQ_, DATE_REQ, CUST_ORDER_DATE, LATEST_ORDER_ACK_SENT_ON, PRIORITY, PN, QTY, QTY_SHIPPED, LATEST_SHIPPING_DATE, NB_OF_SHIPPING, REQ_EXPECTED_LEADTIME, REAL_RECORDED_LEADTIME, NBDAYS_OF_DELAY, DELAY_IN_ORDER_FORCAST, DELAY_IN_ORDER_TAKING, DELAY_IN_PURCHASE_PROCESS, DELAY_IN_SUPPLIER, DELAY_IN_DISPATCHING_PROCESS}
            ' Setting ItemArray converts each element to its column type while the row is still
            ' detached; the row joins the table only on the next line.
            rowTBL_STAT_DELAY_SYNOPTICRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_STAT_DELAY_SYNOPTICRow)
            Return rowTBL_STAT_DELAY_SYNOPTICRow
        End Function

        ''' <summary>
        ''' Enumerates Rows, so a For Each over the table yields the typed rows, seen as Object.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' The base clone creates the copy through CreateInstance; InitVars then rebinds the copy's
        ''' column fields by name so they refer to the copy's own columns and not to this table's.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_STAT_DELAY_SYNOPTICDataTable = CType(MyBase.Clone, TBL_STAT_DELAY_SYNOPTICDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' Lets base operations such as Clone create instances of this typed class instead of a
        ''' plain DataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_STAT_DELAY_SYNOPTICDataTable
        End Function

        ''' <summary>
        ''' Rebinds each cached column field by name. A column missing from Columns leaves its field
        ''' Nothing, and the row properties that use that field then fail. Data names match field
        ''' names except for REQ#.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnidcmdclient = MyBase.Columns("idcmdclient")
            Me.columnidclient = MyBase.Columns("idclient")
            Me.columnidsite = MyBase.Columns("idsite")
            Me.columnidlgncmdclient = MyBase.Columns("idlgncmdclient")
            Me.columnCUSTOMER_CODE = MyBase.Columns("CUSTOMER_CODE")
            Me.columnCUSTOMER_NAME = MyBase.Columns("CUSTOMER_NAME")
            Me.column_REQ_ = MyBase.Columns("REQ#")
            Me.columnDATE_REQ = MyBase.Columns("DATE_REQ")
            Me.columnCUST_ORDER_DATE = MyBase.Columns("CUST_ORDER_DATE")
            Me.columnLATEST_ORDER_ACK_SENT_ON = MyBase.Columns("LATEST_ORDER_ACK_SENT_ON")
            Me.columnPRIORITY = MyBase.Columns("PRIORITY")
            Me.columnPN = MyBase.Columns("PN")
            Me.columnQTY = MyBase.Columns("QTY")
            Me.columnQTY_SHIPPED = MyBase.Columns("QTY_SHIPPED")
            Me.columnLATEST_SHIPPING_DATE = MyBase.Columns("LATEST_SHIPPING_DATE")
            Me.columnNB_OF_SHIPPING = MyBase.Columns("NB_OF_SHIPPING")
            Me.columnREQ_EXPECTED_LEADTIME = MyBase.Columns("REQ_EXPECTED_LEADTIME")
            Me.columnREAL_RECORDED_LEADTIME = MyBase.Columns("REAL_RECORDED_LEADTIME")
            Me.columnNBDAYS_OF_DELAY = MyBase.Columns("NBDAYS_OF_DELAY")
            Me.columnDELAY_IN_ORDER_FORCAST = MyBase.Columns("DELAY_IN_ORDER_FORCAST")
            Me.columnDELAY_IN_ORDER_TAKING = MyBase.Columns("DELAY_IN_ORDER_TAKING")
            Me.columnDELAY_IN_PURCHASE_PROCESS = MyBase.Columns("DELAY_IN_PURCHASE_PROCESS")
            Me.columnDELAY_IN_SUPPLIER = MyBase.Columns("DELAY_IN_SUPPLIER")
            Me.columnDELAY_IN_DISPATCHING_PROCESS = MyBase.Columns("DELAY_IN_DISPATCHING_PROCESS")
        End Sub

        ''' <summary>
        ''' Creates the 24 columns in the order that fixes their ItemArray positions, each with no
        ''' expression and mapped as an XML element. None sets AllowDBNull to False, so any cell can
        ''' hold DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnidcmdclient = New Global.System.Data.DataColumn("idcmdclient", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidcmdclient)
            Me.columnidclient = New Global.System.Data.DataColumn("idclient", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidclient)
            Me.columnidsite = New Global.System.Data.DataColumn("idsite", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidsite)
            Me.columnidlgncmdclient = New Global.System.Data.DataColumn("idlgncmdclient", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidlgncmdclient)
            Me.columnCUSTOMER_CODE = New Global.System.Data.DataColumn("CUSTOMER_CODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUSTOMER_CODE)
            Me.columnCUSTOMER_NAME = New Global.System.Data.DataColumn("CUSTOMER_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUSTOMER_NAME)
            Me.column_REQ_ = New Global.System.Data.DataColumn("REQ#", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_REQ_)
            ' The four Date columns are DATE_REQ, CUST_ORDER_DATE, LATEST_ORDER_ACK_SENT_ON and
            ' LATEST_SHIPPING_DATE.
            Me.columnDATE_REQ = New Global.System.Data.DataColumn("DATE_REQ", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATE_REQ)
            Me.columnCUST_ORDER_DATE = New Global.System.Data.DataColumn("CUST_ORDER_DATE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUST_ORDER_DATE)
            Me.columnLATEST_ORDER_ACK_SENT_ON = New Global.System.Data.DataColumn("LATEST_ORDER_ACK_SENT_ON", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLATEST_ORDER_ACK_SENT_ON)
            Me.columnPRIORITY = New Global.System.Data.DataColumn("PRIORITY", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIORITY)
            Me.columnPN = New Global.System.Data.DataColumn("PN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPN)
            ' QTY and QTY_SHIPPED take Decimal, unlike the Integer count and delay columns below.
            Me.columnQTY = New Global.System.Data.DataColumn("QTY", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTY)
            Me.columnQTY_SHIPPED = New Global.System.Data.DataColumn("QTY_SHIPPED", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTY_SHIPPED)
            Me.columnLATEST_SHIPPING_DATE = New Global.System.Data.DataColumn("LATEST_SHIPPING_DATE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLATEST_SHIPPING_DATE)
            Me.columnNB_OF_SHIPPING = New Global.System.Data.DataColumn("NB_OF_SHIPPING", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNB_OF_SHIPPING)
            Me.columnREQ_EXPECTED_LEADTIME = New Global.System.Data.DataColumn("REQ_EXPECTED_LEADTIME", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREQ_EXPECTED_LEADTIME)
            Me.columnREAL_RECORDED_LEADTIME = New Global.System.Data.DataColumn("REAL_RECORDED_LEADTIME", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREAL_RECORDED_LEADTIME)
            Me.columnNBDAYS_OF_DELAY = New Global.System.Data.DataColumn("NBDAYS_OF_DELAY", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNBDAYS_OF_DELAY)
            Me.columnDELAY_IN_ORDER_FORCAST = New Global.System.Data.DataColumn("DELAY_IN_ORDER_FORCAST", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDELAY_IN_ORDER_FORCAST)
            Me.columnDELAY_IN_ORDER_TAKING = New Global.System.Data.DataColumn("DELAY_IN_ORDER_TAKING", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDELAY_IN_ORDER_TAKING)
            Me.columnDELAY_IN_PURCHASE_PROCESS = New Global.System.Data.DataColumn("DELAY_IN_PURCHASE_PROCESS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDELAY_IN_PURCHASE_PROCESS)
            Me.columnDELAY_IN_SUPPLIER = New Global.System.Data.DataColumn("DELAY_IN_SUPPLIER", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDELAY_IN_SUPPLIER)
            Me.columnDELAY_IN_DISPATCHING_PROCESS = New Global.System.Data.DataColumn("DELAY_IN_DISPATCHING_PROCESS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDELAY_IN_DISPATCHING_PROCESS)
        End Sub

        ''' <summary>
        ''' Creates a detached typed row whose cells start at their DBNull defaults; it is not in
        ''' the table until passed to AddTBL_STAT_DELAY_SYNOPTICRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewTBL_STAT_DELAY_SYNOPTICRow() As TBL_STAT_DELAY_SYNOPTICRow
            Return CType(Me.NewRow, TBL_STAT_DELAY_SYNOPTICRow)
        End Function

        ''' <summary>
        ''' Called by the base whenever it creates a row, which makes every row of this table a
        ''' TBL_STAT_DELAY_SYNOPTICRow and keeps the casts in this class valid.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_STAT_DELAY_SYNOPTICRow(builder)
        End Function

        ''' <summary>
        ''' Tells the base which row class this table uses.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_STAT_DELAY_SYNOPTICRow)
        End Function

        ''' <summary>
        ''' Calls the base first, so plain RowChanged handlers run before typed
        ''' TBL_STAT_DELAY_SYNOPTICRowChanged handlers; the cast holds because NewRowFromBuilder
        ''' creates only typed rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TBL_STAT_DELAY_SYNOPTICRowChanged(Me, New TBL_STAT_DELAY_SYNOPTICRowChangeEvent(CType(e.Row, TBL_STAT_DELAY_SYNOPTICRow), e.Action))
        End Sub

        ''' <summary>
        ''' Same order for the changing event: base RowChanging handlers first, then the typed event
        ''' with the same action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TBL_STAT_DELAY_SYNOPTICRowChanging(Me, New TBL_STAT_DELAY_SYNOPTICRowChangeEvent(CType(e.Row, TBL_STAT_DELAY_SYNOPTICRow), e.Action))
        End Sub

        ''' <summary>
        ''' Base RowDeleted handlers run first, then the typed deleted event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TBL_STAT_DELAY_SYNOPTICRowDeleted(Me, New TBL_STAT_DELAY_SYNOPTICRowChangeEvent(CType(e.Row, TBL_STAT_DELAY_SYNOPTICRow), e.Action))
        End Sub

        ''' <summary>
        ''' Base RowDeleting handlers run first, then the typed deleting event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TBL_STAT_DELAY_SYNOPTICRowDeleting(Me, New TBL_STAT_DELAY_SYNOPTICRowChangeEvent(CType(e.Row, TBL_STAT_DELAY_SYNOPTICRow), e.Action))
        End Sub

        ''' <summary>
        ''' Removes the row from the collection outright instead of marking it Deleted, so no
        ''' deleted version remains for change tracking.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveTBL_STAT_DELAY_SYNOPTICRow(ByVal row As TBL_STAT_DELAY_SYNOPTICRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Schema provider for the table type alone: a sequence of any number of elements from the
        ''' XML Schema namespace (MinOccurs 0, MaxOccurs unbounded) followed by one required
        ''' diffgram element, both validated laxly, plus fixed namespace and tableTypeName
        ''' attributes. The full DataSet schema is added to the set under the same duplicate rule as
        ''' GetTypedDataSetSchema.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            ' A DataSet instance supplies the namespace and the full schema that contains this
            ' table.
            Dim ds As dts_stat_sales_synoptic_detail = New dts_stat_sales_synoptic_detail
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
            ' The fixed namespace attribute takes the DataSet's namespace, so it matches the one
            ' carried by the schema added below.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TBL_STAT_DELAY_SYNOPTICDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Same duplicate check as the DataSet provider: existing schemas in the target
            ' namespace are serialized and compared with the new one byte by byte, returning early
            ' on the first exact match.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    ' Closing in Finally covers the early Return from the comparison loop.
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            ' Reached when no schema in the set matched, so the DataSet schema is added once.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

    '''<summary>
    '''Represente les classes de cellules et ligne de la table TBL_STAT_DELAY_SYNOPTIC.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class TBL_STAT_DELAY_SYNOPTICRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Owning typed table, cached at construction so each property reaches the column fields
        ''' without casting Table every time.
        ''' </summary>
        Private tableTBL_STAT_DELAY_SYNOPTIC As TBL_STAT_DELAY_SYNOPTICDataTable

        ''' <summary>
        ''' Rows are created through NewRowFromBuilder; the cast expects the builder's table to be a
        ''' TBL_STAT_DELAY_SYNOPTICDataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_STAT_DELAY_SYNOPTIC = CType(Me.Table, TBL_STAT_DELAY_SYNOPTICDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idcmdclient() As Integer
            Get
                ' A DBNull cell fails the Integer cast and is rethrown as StrongTypingException,
                ' whose French message says the column's value is DBNull; test IsidcmdclientNull
                ' first to avoid it.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.idcmdclientColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idcmdclient' dans la table 'TBL_STAT_DELAY_SYNOPTIC' est " & _
                            "DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                ' For a row already in the table, writing through the DataRow indexer raises the
                ' column and row change events, which reach the typed events.
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.idcmdclientColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idclient() As Integer
            Get
                ' Same pattern: DBNull becomes StrongTypingException naming idclient;
                ' IsidclientNull avoids the exception.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.idclientColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idclient' dans la table 'TBL_STAT_DELAY_SYNOPTIC' est DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.idclientColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idsite() As Integer
            Get
                ' DBNull in idsite ends in StrongTypingException; check IsidsiteNull first.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.idsiteColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idsite' dans la table 'TBL_STAT_DELAY_SYNOPTIC' est DBNull" & _
                            ".", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.idsiteColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idlgncmdclient() As Integer
            Get
                ' DBNull in idlgncmdclient ends in StrongTypingException; check
                ' IsidlgncmdclientNull first.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.idlgncmdclientColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idlgncmdclient' dans la table 'TBL_STAT_DELAY_SYNOPTIC' " & _
                            "est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.idlgncmdclientColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CUSTOMER_CODE() As String
            Get
                ' The String cast also rejects DBNull, so an empty CUSTOMER_CODE cell throws
                ' StrongTypingException and does not come back as Nothing.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.CUSTOMER_CODEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CUSTOMER_CODE' dans la table 'TBL_STAT_DELAY_SYNOPTIC' e" & _
                            "st DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.CUSTOMER_CODEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CUSTOMER_NAME() As String
            Get
                ' As for CUSTOMER_CODE, a DBNull name throws; IsCUSTOMER_NAMENull is the test.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.CUSTOMER_NAMEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CUSTOMER_NAME' dans la table 'TBL_STAT_DELAY_SYNOPTIC' e" & _
                            "st DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.CUSTOMER_NAMEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _REQ_() As String
            Get
                ' Reads the REQ# column; the error message uses the data name REQ#, not the
                ' property name.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC._REQ_Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REQ#' dans la table 'TBL_STAT_DELAY_SYNOPTIC' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC._REQ_Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DATE_REQ() As Date
            Get
                ' A DBNull date cannot be cast to Date and throws StrongTypingException; use
                ' IsDATE_REQNull first.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.DATE_REQColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATE_REQ' dans la table 'TBL_STAT_DELAY_SYNOPTIC' est DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.DATE_REQColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CUST_ORDER_DATE() As Date
            Get
                ' DBNull in CUST_ORDER_DATE throws StrongTypingException.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.CUST_ORDER_DATEColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CUST_ORDER_DATE' dans la table 'TBL_STAT_DELAY_SYNOPTIC' e" & _
                            "st DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.CUST_ORDER_DATEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property LATEST_ORDER_ACK_SENT_ON() As Date
            Get
                ' DBNull in LATEST_ORDER_ACK_SENT_ON throws StrongTypingException;
                ' IsLATEST_ORDER_ACK_SENT_ONNull is the test.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.LATEST_ORDER_ACK_SENT_ONColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LATEST_ORDER_ACK_SENT_ON' dans la table 'TBL_STAT_DELAY_S" & _
                            "YNOPTIC' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.LATEST_ORDER_ACK_SENT_ONColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PRIORITY() As String
            Get
                ' DBNull in PRIORITY throws StrongTypingException instead of returning Nothing.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.PRIORITYColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIORITY' dans la table 'TBL_STAT_DELAY_SYNOPTIC' est DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.PRIORITYColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PN() As String
            Get
                ' DBNull in PN throws StrongTypingException; IsPNNull is the test.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.PNColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PN' dans la table 'TBL_STAT_DELAY_SYNOPTIC' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.PNColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property QTY() As Decimal
            Get
                ' Decimal cast; a DBNull QTY throws StrongTypingException.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.QTYColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTY' dans la table 'TBL_STAT_DELAY_SYNOPTIC' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.QTYColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property QTY_SHIPPED() As Decimal
            Get
                Try
                    ' Decimal cast; a DBNull QTY_SHIPPED throws StrongTypingException.
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.QTY_SHIPPEDColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTY_SHIPPED' dans la table 'TBL_STAT_DELAY_SYNOPTIC' est D" & _
                            "BNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.QTY_SHIPPEDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property LATEST_SHIPPING_DATE() As Date
            Get
                ' DBNull in LATEST_SHIPPING_DATE throws StrongTypingException.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.LATEST_SHIPPING_DATEColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LATEST_SHIPPING_DATE' dans la table 'TBL_STAT_DELAY_SYNOPT" & _
                            "IC' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.LATEST_SHIPPING_DATEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NB_OF_SHIPPING() As Integer
            Get
                ' Integer cast; a DBNull NB_OF_SHIPPING throws StrongTypingException.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.NB_OF_SHIPPINGColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NB_OF_SHIPPING' dans la table 'TBL_STAT_DELAY_SYNOPTIC' e" & _
                            "st DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.NB_OF_SHIPPINGColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property REQ_EXPECTED_LEADTIME() As Integer
            Get
                ' Integer cast; a DBNull REQ_EXPECTED_LEADTIME throws StrongTypingException.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.REQ_EXPECTED_LEADTIMEColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REQ_EXPECTED_LEADTIME' dans la table 'TBL_STAT_DELAY_SYNO" & _
                            "PTIC' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.REQ_EXPECTED_LEADTIMEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property REAL_RECORDED_LEADTIME() As Integer
            Get
                ' Integer cast; a DBNull REAL_RECORDED_LEADTIME throws StrongTypingException.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.REAL_RECORDED_LEADTIMEColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REAL_RECORDED_LEADTIME' dans la table 'TBL_STAT_DELAY_SYN" & _
                            "OPTIC' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.REAL_RECORDED_LEADTIMEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NBDAYS_OF_DELAY() As Integer
            Get
                ' Integer cast; a DBNull NBDAYS_OF_DELAY throws StrongTypingException.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.NBDAYS_OF_DELAYColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NBDAYS_OF_DELAY' dans la table 'TBL_STAT_DELAY_SYNOPTIC' " & _
                            "est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.NBDAYS_OF_DELAYColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DELAY_IN_ORDER_FORCAST() As Integer
            Get
                ' Integer cast; a DBNull DELAY_IN_ORDER_FORCAST throws StrongTypingException.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_ORDER_FORCASTColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DELAY_IN_ORDER_FORCAST' dans la table 'TBL_STAT_DELAY_SYN" & _
                            "OPTIC' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_ORDER_FORCASTColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DELAY_IN_ORDER_TAKING() As Integer
            Get
                ' Integer cast; a DBNull DELAY_IN_ORDER_TAKING throws StrongTypingException.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_ORDER_TAKINGColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DELAY_IN_ORDER_TAKING' dans la table 'TBL_STAT_DELAY_SYNO" & _
                            "PTIC' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_ORDER_TAKINGColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DELAY_IN_PURCHASE_PROCESS() As Integer
            Get
                ' Integer cast; a DBNull DELAY_IN_PURCHASE_PROCESS throws StrongTypingException.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_PURCHASE_PROCESSColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DELAY_IN_PURCHASE_PROCESS' dans la table 'TBL_STAT_DELAY_S" & _
                            "YNOPTIC' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_PURCHASE_PROCESSColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DELAY_IN_SUPPLIER() As Integer
            Get
                ' Integer cast; a DBNull DELAY_IN_SUPPLIER throws StrongTypingException.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_SUPPLIERColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DELAY_IN_SUPPLIER' dans la table 'TBL_STAT_DELAY_SYNOPTIC' " & _
                            "est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_SUPPLIERColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DELAY_IN_DISPATCHING_PROCESS() As Integer
            Get
                ' Integer cast; a DBNull DELAY_IN_DISPATCHING_PROCESS throws
                ' StrongTypingException.
                Try
                    Return CType(Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_DISPATCHING_PROCESSColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DELAY_IN_DISPATCHING_PROCESS' dans la table 'TBL_STAT_DELA" & _
                            "Y_SYNOPTIC' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_DISPATCHING_PROCESSColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' IsNull tests the cell for DBNull without going through the typed getter's exception
        ''' path.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsidcmdclientNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.idcmdclientColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull, the only way to clear this Integer cell, since the typed setter accepts
        ''' only an Integer.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetidcmdclientNull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.idcmdclientColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for idclient, to call before reading the typed property.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsidclientNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.idclientColumn)
        End Function

        ''' <summary>
        ''' Clears idclient to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetidclientNull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.idclientColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for idsite.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsidsiteNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.idsiteColumn)
        End Function

        ''' <summary>
        ''' Clears idsite to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetidsiteNull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.idsiteColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for idlgncmdclient.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsidlgncmdclientNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.idlgncmdclientColumn)
        End Function

        ''' <summary>
        ''' Clears idlgncmdclient to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetidlgncmdclientNull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.idlgncmdclientColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for CUSTOMER_CODE; a cell holding an empty string is not DBNull and returns
        ''' False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCUSTOMER_CODENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.CUSTOMER_CODEColumn)
        End Function

        ''' <summary>
        ''' Clears CUSTOMER_CODE to DBNull, which is distinct from storing an empty string.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCUSTOMER_CODENull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.CUSTOMER_CODEColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for CUSTOMER_NAME.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCUSTOMER_NAMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.CUSTOMER_NAMEColumn)
        End Function

        ''' <summary>
        ''' Clears CUSTOMER_NAME to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCUSTOMER_NAMENull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.CUSTOMER_NAMEColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for the REQ# column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is_REQ_Null() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC._REQ_Column)
        End Function

        ''' <summary>
        ''' Clears the REQ# column to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set_REQ_Null()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC._REQ_Column) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for DATE_REQ, needed because a Date cannot hold DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDATE_REQNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.DATE_REQColumn)
        End Function

        ''' <summary>
        ''' Clears DATE_REQ to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDATE_REQNull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.DATE_REQColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for CUST_ORDER_DATE.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCUST_ORDER_DATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.CUST_ORDER_DATEColumn)
        End Function

        ''' <summary>
        ''' Clears CUST_ORDER_DATE to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCUST_ORDER_DATENull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.CUST_ORDER_DATEColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for LATEST_ORDER_ACK_SENT_ON.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsLATEST_ORDER_ACK_SENT_ONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.LATEST_ORDER_ACK_SENT_ONColumn)
        End Function

        ''' <summary>
        ''' Clears LATEST_ORDER_ACK_SENT_ON to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetLATEST_ORDER_ACK_SENT_ONNull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.LATEST_ORDER_ACK_SENT_ONColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for PRIORITY.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsPRIORITYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.PRIORITYColumn)
        End Function

        ''' <summary>
        ''' Clears PRIORITY to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetPRIORITYNull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.PRIORITYColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for PN.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsPNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.PNColumn)
        End Function

        ''' <summary>
        ''' Clears PN to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetPNNull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.PNColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for QTY; a stored zero is a value and returns False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsQTYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.QTYColumn)
        End Function

        ''' <summary>
        ''' Clears QTY to DBNull, which differs from setting it to zero.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetQTYNull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.QTYColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for QTY_SHIPPED.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsQTY_SHIPPEDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.QTY_SHIPPEDColumn)
        End Function

        ''' <summary>
        ''' Clears QTY_SHIPPED to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetQTY_SHIPPEDNull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.QTY_SHIPPEDColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for LATEST_SHIPPING_DATE.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsLATEST_SHIPPING_DATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.LATEST_SHIPPING_DATEColumn)
        End Function

        ''' <summary>
        ''' Clears LATEST_SHIPPING_DATE to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetLATEST_SHIPPING_DATENull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.LATEST_SHIPPING_DATEColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for NB_OF_SHIPPING; a stored 0 returns False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsNB_OF_SHIPPINGNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.NB_OF_SHIPPINGColumn)
        End Function

        ''' <summary>
        ''' Clears NB_OF_SHIPPING to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetNB_OF_SHIPPINGNull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.NB_OF_SHIPPINGColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for REQ_EXPECTED_LEADTIME.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsREQ_EXPECTED_LEADTIMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.REQ_EXPECTED_LEADTIMEColumn)
        End Function

        ''' <summary>
        ''' Clears REQ_EXPECTED_LEADTIME to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetREQ_EXPECTED_LEADTIMENull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.REQ_EXPECTED_LEADTIMEColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for REAL_RECORDED_LEADTIME.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsREAL_RECORDED_LEADTIMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.REAL_RECORDED_LEADTIMEColumn)
        End Function

        ''' <summary>
        ''' Clears REAL_RECORDED_LEADTIME to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetREAL_RECORDED_LEADTIMENull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.REAL_RECORDED_LEADTIMEColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for NBDAYS_OF_DELAY; a stored 0 returns False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsNBDAYS_OF_DELAYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.NBDAYS_OF_DELAYColumn)
        End Function

        ''' <summary>
        ''' Clears NBDAYS_OF_DELAY to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetNBDAYS_OF_DELAYNull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.NBDAYS_OF_DELAYColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for DELAY_IN_ORDER_FORCAST.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDELAY_IN_ORDER_FORCASTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_ORDER_FORCASTColumn)
        End Function

        ''' <summary>
        ''' Clears DELAY_IN_ORDER_FORCAST to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDELAY_IN_ORDER_FORCASTNull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_ORDER_FORCASTColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for DELAY_IN_ORDER_TAKING.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDELAY_IN_ORDER_TAKINGNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_ORDER_TAKINGColumn)
        End Function

        ''' <summary>
        ''' Clears DELAY_IN_ORDER_TAKING to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDELAY_IN_ORDER_TAKINGNull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_ORDER_TAKINGColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for DELAY_IN_PURCHASE_PROCESS.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDELAY_IN_PURCHASE_PROCESSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_PURCHASE_PROCESSColumn)
        End Function

        ''' <summary>
        ''' Clears DELAY_IN_PURCHASE_PROCESS to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDELAY_IN_PURCHASE_PROCESSNull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_PURCHASE_PROCESSColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for DELAY_IN_SUPPLIER.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDELAY_IN_SUPPLIERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_SUPPLIERColumn)
        End Function

        ''' <summary>
        ''' Clears DELAY_IN_SUPPLIER to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDELAY_IN_SUPPLIERNull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_SUPPLIERColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' DBNull test for DELAY_IN_DISPATCHING_PROCESS, the last column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDELAY_IN_DISPATCHING_PROCESSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_DISPATCHING_PROCESSColumn)
        End Function

        ''' <summary>
        ''' Clears DELAY_IN_DISPATCHING_PROCESS to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDELAY_IN_DISPATCHING_PROCESSNull()
            Me(Me.tableTBL_STAT_DELAY_SYNOPTIC.DELAY_IN_DISPATCHING_PROCESSColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Classe d'argument d'évènement de ligne TBL_STAT_DELAY_SYNOPTICRowChanging,TBL_STAT_DELAY_SYNOPTICRowChanged,TBL_STAT_DELAY_SYNOPTICRowDeleting,TBL_STAT_DELAY_SYNOPTICRowDeleted.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class TBL_STAT_DELAY_SYNOPTICRowChangeEvent
        Inherits Global.System.EventArgs

        ''' <summary>
        ''' Typed row the event concerns, taken from the base event arguments by the table's On*
        ''' overrides.
        ''' </summary>
        Private eventRow As TBL_STAT_DELAY_SYNOPTICRow

        ''' <summary>
        ''' Action copied from the base event, such as Add, Change or Delete, so handlers can tell
        ''' the cases apart.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction

        ''' <summary>
        ''' Stores the row and action as given; the table's overrides pass the typed row cast from
        ''' e.Row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As TBL_STAT_DELAY_SYNOPTICRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As TBL_STAT_DELAY_SYNOPTICRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
