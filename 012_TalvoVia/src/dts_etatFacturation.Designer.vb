'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.ComponentModel.ToolboxItem(True), _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"), _
 Global.System.Xml.Serialization.XmlRootAttribute("dts_etatFacturation"), _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")> _
Public Class dts_etatFacturation
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_GET_ETAT_FACTURATION As TBL_GET_ETAT_FACTURATIONDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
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
            If (Not (ds.Tables("TBL_GET_ETAT_FACTURATION")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_GET_ETAT_FACTURATIONDataTable(ds.Tables("TBL_GET_ETAT_FACTURATION")))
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
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_GET_ETAT_FACTURATION() As TBL_GET_ETAT_FACTURATIONDataTable
        Get
            Return Me.tableTBL_GET_ETAT_FACTURATION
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
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dts_etatFacturation = CType(MyBase.Clone,dts_etatFacturation)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("TBL_GET_ETAT_FACTURATION")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_GET_ETAT_FACTURATIONDataTable(ds.Tables("TBL_GET_ETAT_FACTURATION")))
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
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableTBL_GET_ETAT_FACTURATION = CType(MyBase.Tables("TBL_GET_ETAT_FACTURATION"),TBL_GET_ETAT_FACTURATIONDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_GET_ETAT_FACTURATION) Is Nothing) Then
                Me.tableTBL_GET_ETAT_FACTURATION.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        Me.DataSetName = "dts_etatFacturation"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_GET_ETAT_FACTURATION = New TBL_GET_ETAT_FACTURATIONDataTable()
        MyBase.Tables.Add(Me.tableTBL_GET_ETAT_FACTURATION)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeTBL_GET_ETAT_FACTURATION() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dts_etatFacturation = New dts_etatFacturation()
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
    
    Public Delegate Sub TBL_GET_ETAT_FACTURATIONRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_GET_ETAT_FACTURATIONRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class TBL_GET_ETAT_FACTURATIONDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_GET_ETAT_FACTURATIONRow)
        
        Private columnidfacture As Global.System.Data.DataColumn
        
        Private columnINVOICE As Global.System.Data.DataColumn
        
        Private columnDATE As Global.System.Data.DataColumn
        
        Private columnCUSTOMER_CODE As Global.System.Data.DataColumn
        
        Private columnCUSTOMER_NAME As Global.System.Data.DataColumn
        
        Private columnPRIX_PN_ACHAT As Global.System.Data.DataColumn
        
        Private columnPRIX_PN_STOCK As Global.System.Data.DataColumn
        
        Private columnPRIX_PN_SALES As Global.System.Data.DataColumn
        
        Private columnOTHER_COSTS As Global.System.Data.DataColumn
        
        Private columnTOTAL As Global.System.Data.DataColumn
        
        Private columnBENEFICE As Global.System.Data.DataColumn
        
        Private columnDEVISE As Global.System.Data.DataColumn
        
        Private columnTOTAL_DEVISE_FACTURE As Global.System.Data.DataColumn
        
        Private columnDEVISE_FACTURE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_GET_ETAT_FACTURATION"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property idfactureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidfacture
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property INVOICEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnINVOICE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CUSTOMER_CODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUSTOMER_CODE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CUSTOMER_NAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUSTOMER_NAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property PRIX_PN_ACHATColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIX_PN_ACHAT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property PRIX_PN_STOCKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIX_PN_STOCK
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property PRIX_PN_SALESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIX_PN_SALES
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property OTHER_COSTSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOTHER_COSTS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property TOTALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTAL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BENEFICEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBENEFICE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DEVISEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDEVISE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property TOTAL_DEVISE_FACTUREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTAL_DEVISE_FACTURE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DEVISE_FACTUREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDEVISE_FACTURE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_GET_ETAT_FACTURATIONRow
            Get
                Return CType(Me.Rows(index),TBL_GET_ETAT_FACTURATIONRow)
            End Get
        End Property
        
        Public Event TBL_GET_ETAT_FACTURATIONRowChanging As TBL_GET_ETAT_FACTURATIONRowChangeEventHandler
        
        Public Event TBL_GET_ETAT_FACTURATIONRowChanged As TBL_GET_ETAT_FACTURATIONRowChangeEventHandler
        
        Public Event TBL_GET_ETAT_FACTURATIONRowDeleting As TBL_GET_ETAT_FACTURATIONRowChangeEventHandler
        
        Public Event TBL_GET_ETAT_FACTURATIONRowDeleted As TBL_GET_ETAT_FACTURATIONRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddTBL_GET_ETAT_FACTURATIONRow(ByVal row As TBL_GET_ETAT_FACTURATIONRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddTBL_GET_ETAT_FACTURATIONRow(ByVal idfacture As Integer, ByVal INVOICE As String, ByVal _DATE As Date, ByVal CUSTOMER_CODE As String, ByVal CUSTOMER_NAME As String, ByVal PRIX_PN_ACHAT As Decimal, ByVal PRIX_PN_STOCK As Decimal, ByVal PRIX_PN_SALES As Decimal, ByVal OTHER_COSTS As Decimal, ByVal TOTAL As Decimal, ByVal BENEFICE As Decimal, ByVal DEVISE As String, ByVal TOTAL_DEVISE_FACTURE As Decimal, ByVal DEVISE_FACTURE As String) As TBL_GET_ETAT_FACTURATIONRow
            Dim rowTBL_GET_ETAT_FACTURATIONRow As TBL_GET_ETAT_FACTURATIONRow = CType(Me.NewRow,TBL_GET_ETAT_FACTURATIONRow)
            Dim columnValuesArray() As Object = New Object() {idfacture, INVOICE, _DATE, CUSTOMER_CODE, CUSTOMER_NAME, PRIX_PN_ACHAT, PRIX_PN_STOCK, PRIX_PN_SALES, OTHER_COSTS, TOTAL, BENEFICE, DEVISE, TOTAL_DEVISE_FACTURE, DEVISE_FACTURE}
            rowTBL_GET_ETAT_FACTURATIONRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_GET_ETAT_FACTURATIONRow)
            Return rowTBL_GET_ETAT_FACTURATIONRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_GET_ETAT_FACTURATIONDataTable = CType(MyBase.Clone,TBL_GET_ETAT_FACTURATIONDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_GET_ETAT_FACTURATIONDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnidfacture = MyBase.Columns("idfacture")
            Me.columnINVOICE = MyBase.Columns("INVOICE")
            Me.columnDATE = MyBase.Columns("DATE")
            Me.columnCUSTOMER_CODE = MyBase.Columns("CUSTOMER_CODE")
            Me.columnCUSTOMER_NAME = MyBase.Columns("CUSTOMER_NAME")
            Me.columnPRIX_PN_ACHAT = MyBase.Columns("PRIX_PN_ACHAT")
            Me.columnPRIX_PN_STOCK = MyBase.Columns("PRIX_PN_STOCK")
            Me.columnPRIX_PN_SALES = MyBase.Columns("PRIX_PN_SALES")
            Me.columnOTHER_COSTS = MyBase.Columns("OTHER_COSTS")
            Me.columnTOTAL = MyBase.Columns("TOTAL")
            Me.columnBENEFICE = MyBase.Columns("BENEFICE")
            Me.columnDEVISE = MyBase.Columns("DEVISE")
            Me.columnTOTAL_DEVISE_FACTURE = MyBase.Columns("TOTAL_DEVISE_FACTURE")
            Me.columnDEVISE_FACTURE = MyBase.Columns("DEVISE_FACTURE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnidfacture = New Global.System.Data.DataColumn("idfacture", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidfacture)
            Me.columnINVOICE = New Global.System.Data.DataColumn("INVOICE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINVOICE)
            Me.columnDATE = New Global.System.Data.DataColumn("DATE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.columnDATE.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "DATEColumn")
            Me.columnDATE.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnDATE")
            Me.columnDATE.ExtendedProperties.Add("Generator_UserColumnName", "DATE")
            MyBase.Columns.Add(Me.columnDATE)
            Me.columnCUSTOMER_CODE = New Global.System.Data.DataColumn("CUSTOMER_CODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUSTOMER_CODE)
            Me.columnCUSTOMER_NAME = New Global.System.Data.DataColumn("CUSTOMER_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUSTOMER_NAME)
            Me.columnPRIX_PN_ACHAT = New Global.System.Data.DataColumn("PRIX_PN_ACHAT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIX_PN_ACHAT)
            Me.columnPRIX_PN_STOCK = New Global.System.Data.DataColumn("PRIX_PN_STOCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIX_PN_STOCK)
            Me.columnPRIX_PN_SALES = New Global.System.Data.DataColumn("PRIX_PN_SALES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIX_PN_SALES)
            Me.columnOTHER_COSTS = New Global.System.Data.DataColumn("OTHER_COSTS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOTHER_COSTS)
            Me.columnTOTAL = New Global.System.Data.DataColumn("TOTAL", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTAL)
            Me.columnBENEFICE = New Global.System.Data.DataColumn("BENEFICE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBENEFICE)
            Me.columnDEVISE = New Global.System.Data.DataColumn("DEVISE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDEVISE)
            Me.columnTOTAL_DEVISE_FACTURE = New Global.System.Data.DataColumn("TOTAL_DEVISE_FACTURE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTAL_DEVISE_FACTURE)
            Me.columnDEVISE_FACTURE = New Global.System.Data.DataColumn("DEVISE_FACTURE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDEVISE_FACTURE)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewTBL_GET_ETAT_FACTURATIONRow() As TBL_GET_ETAT_FACTURATIONRow
            Return CType(Me.NewRow,TBL_GET_ETAT_FACTURATIONRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_GET_ETAT_FACTURATIONRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_GET_ETAT_FACTURATIONRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_GET_ETAT_FACTURATIONRowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_GET_ETAT_FACTURATIONRowChanged(Me, New TBL_GET_ETAT_FACTURATIONRowChangeEvent(CType(e.Row,TBL_GET_ETAT_FACTURATIONRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_GET_ETAT_FACTURATIONRowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_GET_ETAT_FACTURATIONRowChanging(Me, New TBL_GET_ETAT_FACTURATIONRowChangeEvent(CType(e.Row,TBL_GET_ETAT_FACTURATIONRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_GET_ETAT_FACTURATIONRowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_GET_ETAT_FACTURATIONRowDeleted(Me, New TBL_GET_ETAT_FACTURATIONRowChangeEvent(CType(e.Row,TBL_GET_ETAT_FACTURATIONRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_GET_ETAT_FACTURATIONRowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_GET_ETAT_FACTURATIONRowDeleting(Me, New TBL_GET_ETAT_FACTURATIONRowChangeEvent(CType(e.Row,TBL_GET_ETAT_FACTURATIONRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveTBL_GET_ETAT_FACTURATIONRow(ByVal row As TBL_GET_ETAT_FACTURATIONRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dts_etatFacturation = New dts_etatFacturation()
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
            attribute2.FixedValue = "TBL_GET_ETAT_FACTURATIONDataTable"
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
    Public Class TBL_GET_ETAT_FACTURATIONRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_GET_ETAT_FACTURATION As TBL_GET_ETAT_FACTURATIONDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_GET_ETAT_FACTURATION = CType(Me.Table,TBL_GET_ETAT_FACTURATIONDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property idfacture() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_ETAT_FACTURATION.idfactureColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idfacture' dans la table 'TBL_GET_ETAT_FACTURATION' est"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_ETAT_FACTURATION.idfactureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property INVOICE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_ETAT_FACTURATION.INVOICEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'INVOICE' dans la table 'TBL_GET_ETAT_FACTURATION' est"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_ETAT_FACTURATION.INVOICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _DATE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_ETAT_FACTURATION.DATEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATE' dans la table 'TBL_GET_ETAT_FACTURATION' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_ETAT_FACTURATION.DATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CUSTOMER_CODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_ETAT_FACTURATION.CUSTOMER_CODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CUSTOMER_CODE' dans la table 'TBL_GET_ETAT_FACTURATION"& _ 
                            "' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_ETAT_FACTURATION.CUSTOMER_CODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property CUSTOMER_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_ETAT_FACTURATION.CUSTOMER_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CUSTOMER_NAME' dans la table 'TBL_GET_ETAT_FACTURATION"& _ 
                            "' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_ETAT_FACTURATION.CUSTOMER_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PRIX_PN_ACHAT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_ETAT_FACTURATION.PRIX_PN_ACHATColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIX_PN_ACHAT' dans la table 'TBL_GET_ETAT_FACTURATION"& _ 
                            "' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_ETAT_FACTURATION.PRIX_PN_ACHATColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PRIX_PN_STOCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_ETAT_FACTURATION.PRIX_PN_STOCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIX_PN_STOCK' dans la table 'TBL_GET_ETAT_FACTURATION"& _ 
                            "' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_ETAT_FACTURATION.PRIX_PN_STOCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PRIX_PN_SALES() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_ETAT_FACTURATION.PRIX_PN_SALESColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIX_PN_SALES' dans la table 'TBL_GET_ETAT_FACTURATION'"& _ 
                            " est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_ETAT_FACTURATION.PRIX_PN_SALESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property OTHER_COSTS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_ETAT_FACTURATION.OTHER_COSTSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'OTHER_COSTS' dans la table 'TBL_GET_ETAT_FACTURATION' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_ETAT_FACTURATION.OTHER_COSTSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property TOTAL() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_ETAT_FACTURATION.TOTALColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TOTAL' dans la table 'TBL_GET_ETAT_FACTURATION' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_ETAT_FACTURATION.TOTALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BENEFICE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_ETAT_FACTURATION.BENEFICEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'BENEFICE' dans la table 'TBL_GET_ETAT_FACTURATION' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_ETAT_FACTURATION.BENEFICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DEVISE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_ETAT_FACTURATION.DEVISEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DEVISE' dans la table 'TBL_GET_ETAT_FACTURATION' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_ETAT_FACTURATION.DEVISEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property TOTAL_DEVISE_FACTURE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_ETAT_FACTURATION.TOTAL_DEVISE_FACTUREColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TOTAL_DEVISE_FACTURE' dans la table 'TBL_GET_ETAT_FACTUR"& _ 
                            "ATION' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_ETAT_FACTURATION.TOTAL_DEVISE_FACTUREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DEVISE_FACTURE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_ETAT_FACTURATION.DEVISE_FACTUREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DEVISE_FACTURE' dans la table 'TBL_GET_ETAT_FACTURATION"& _ 
                            "' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_ETAT_FACTURATION.DEVISE_FACTUREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsidfactureNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_ETAT_FACTURATION.idfactureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetidfactureNull()
            Me(Me.tableTBL_GET_ETAT_FACTURATION.idfactureColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsINVOICENull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_ETAT_FACTURATION.INVOICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetINVOICENull()
            Me(Me.tableTBL_GET_ETAT_FACTURATION.INVOICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is_DATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_ETAT_FACTURATION.DATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set_DATENull()
            Me(Me.tableTBL_GET_ETAT_FACTURATION.DATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCUSTOMER_CODENull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_ETAT_FACTURATION.CUSTOMER_CODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCUSTOMER_CODENull()
            Me(Me.tableTBL_GET_ETAT_FACTURATION.CUSTOMER_CODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCUSTOMER_NAMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_ETAT_FACTURATION.CUSTOMER_NAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCUSTOMER_NAMENull()
            Me(Me.tableTBL_GET_ETAT_FACTURATION.CUSTOMER_NAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsPRIX_PN_ACHATNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_ETAT_FACTURATION.PRIX_PN_ACHATColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetPRIX_PN_ACHATNull()
            Me(Me.tableTBL_GET_ETAT_FACTURATION.PRIX_PN_ACHATColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsPRIX_PN_STOCKNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_ETAT_FACTURATION.PRIX_PN_STOCKColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetPRIX_PN_STOCKNull()
            Me(Me.tableTBL_GET_ETAT_FACTURATION.PRIX_PN_STOCKColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsPRIX_PN_SALESNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_ETAT_FACTURATION.PRIX_PN_SALESColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetPRIX_PN_SALESNull()
            Me(Me.tableTBL_GET_ETAT_FACTURATION.PRIX_PN_SALESColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsOTHER_COSTSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_ETAT_FACTURATION.OTHER_COSTSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetOTHER_COSTSNull()
            Me(Me.tableTBL_GET_ETAT_FACTURATION.OTHER_COSTSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTOTALNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_ETAT_FACTURATION.TOTALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTOTALNull()
            Me(Me.tableTBL_GET_ETAT_FACTURATION.TOTALColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBENEFICENull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_ETAT_FACTURATION.BENEFICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBENEFICENull()
            Me(Me.tableTBL_GET_ETAT_FACTURATION.BENEFICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDEVISENull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_ETAT_FACTURATION.DEVISEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDEVISENull()
            Me(Me.tableTBL_GET_ETAT_FACTURATION.DEVISEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTOTAL_DEVISE_FACTURENull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_ETAT_FACTURATION.TOTAL_DEVISE_FACTUREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTOTAL_DEVISE_FACTURENull()
            Me(Me.tableTBL_GET_ETAT_FACTURATION.TOTAL_DEVISE_FACTUREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDEVISE_FACTURENull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_ETAT_FACTURATION.DEVISE_FACTUREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDEVISE_FACTURENull()
            Me(Me.tableTBL_GET_ETAT_FACTURATION.DEVISE_FACTUREColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_GET_ETAT_FACTURATIONRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_GET_ETAT_FACTURATIONRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As TBL_GET_ETAT_FACTURATIONRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As TBL_GET_ETAT_FACTURATIONRow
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
