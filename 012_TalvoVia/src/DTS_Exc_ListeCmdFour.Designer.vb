'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DTS_Exc_ListeCmdFour"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class DTS_Exc_ListeCmdFour
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_VEXC_LISTECMDFOUR As TBL_VEXC_LISTECMDFOURDataTable
    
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
            If (Not (ds.Tables("TBL_VEXC_LISTECMDFOUR")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VEXC_LISTECMDFOURDataTable(ds.Tables("TBL_VEXC_LISTECMDFOUR")))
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
    Public ReadOnly Property TBL_VEXC_LISTECMDFOUR() As TBL_VEXC_LISTECMDFOURDataTable
        Get
            Return Me.tableTBL_VEXC_LISTECMDFOUR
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
        Dim cln As DTS_Exc_ListeCmdFour = CType(MyBase.Clone,DTS_Exc_ListeCmdFour)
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
            If (Not (ds.Tables("TBL_VEXC_LISTECMDFOUR")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VEXC_LISTECMDFOURDataTable(ds.Tables("TBL_VEXC_LISTECMDFOUR")))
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
        Me.tableTBL_VEXC_LISTECMDFOUR = CType(MyBase.Tables("TBL_VEXC_LISTECMDFOUR"),TBL_VEXC_LISTECMDFOURDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_VEXC_LISTECMDFOUR) Is Nothing) Then
                Me.tableTBL_VEXC_LISTECMDFOUR.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DTS_Exc_ListeCmdFour"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_VEXC_LISTECMDFOUR = New TBL_VEXC_LISTECMDFOURDataTable()
        MyBase.Tables.Add(Me.tableTBL_VEXC_LISTECMDFOUR)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_VEXC_LISTECMDFOUR() As Boolean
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
        Dim ds As DTS_Exc_ListeCmdFour = New DTS_Exc_ListeCmdFour()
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
    
    Public Delegate Sub TBL_VEXC_LISTECMDFOURRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_VEXC_LISTECMDFOURRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TBL_VEXC_LISTECMDFOURDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnIDCMDFOUR As Global.System.Data.DataColumn
        
        Private columnNUMDOC As Global.System.Data.DataColumn
        
        Private columnIDSTATUT As Global.System.Data.DataColumn
        
        Private columnCODEFOUR As Global.System.Data.DataColumn
        
        Private columnNOMFOUR As Global.System.Data.DataColumn
        
        Private columnREFFOUR As Global.System.Data.DataColumn
        
        Private columnOPERATEUR As Global.System.Data.DataColumn
        
        Private columnSTATUT As Global.System.Data.DataColumn
        
        Private columnCRITICITE As Global.System.Data.DataColumn
        
        Private columnDATECMD As Global.System.Data.DataColumn
        
        Private columnNUMDOCREQ As Global.System.Data.DataColumn
        
        Private columnidtiers_four As Global.System.Data.DataColumn
        
        Private columnISCOST As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_VEXC_LISTECMDFOUR"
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
        Public ReadOnly Property IDCMDFOURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCMDFOUR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUMDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMDOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDSTATUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDSTATUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CODEFOURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODEFOUR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NOMFOURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMFOUR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REFFOURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREFFOUR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OPERATEURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOPERATEUR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property STATUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTATUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CRITICITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCRITICITE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATECMDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATECMD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUMDOCREQColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMDOCREQ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idtiers_fourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidtiers_four
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ISCOSTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnISCOST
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_VEXC_LISTECMDFOURRow
            Get
                Return CType(Me.Rows(index),TBL_VEXC_LISTECMDFOURRow)
            End Get
        End Property
        
        Public Event TBL_VEXC_LISTECMDFOURRowChanging As TBL_VEXC_LISTECMDFOURRowChangeEventHandler
        
        Public Event TBL_VEXC_LISTECMDFOURRowChanged As TBL_VEXC_LISTECMDFOURRowChangeEventHandler
        
        Public Event TBL_VEXC_LISTECMDFOURRowDeleting As TBL_VEXC_LISTECMDFOURRowChangeEventHandler
        
        Public Event TBL_VEXC_LISTECMDFOURRowDeleted As TBL_VEXC_LISTECMDFOURRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_VEXC_LISTECMDFOURRow(ByVal row As TBL_VEXC_LISTECMDFOURRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_VEXC_LISTECMDFOURRow( _
                    ByVal IDCMDFOUR As Integer,  _
                    ByVal NUMDOC As String,  _
                    ByVal IDSTATUT As Integer,  _
                    ByVal CODEFOUR As String,  _
                    ByVal NOMFOUR As String,  _
                    ByVal REFFOUR As String,  _
                    ByVal OPERATEUR As String,  _
                    ByVal STATUT As Integer,  _
                    ByVal CRITICITE As String,  _
                    ByVal DATECMD As Date,  _
                    ByVal NUMDOCREQ As String,  _
                    ByVal idtiers_four As Integer,  _
                    ByVal ISCOST As Integer) As TBL_VEXC_LISTECMDFOURRow
            Dim rowTBL_VEXC_LISTECMDFOURRow As TBL_VEXC_LISTECMDFOURRow = CType(Me.NewRow,TBL_VEXC_LISTECMDFOURRow)
            Dim columnValuesArray() As Object = New Object() {IDCMDFOUR, NUMDOC, IDSTATUT, CODEFOUR, NOMFOUR, REFFOUR, OPERATEUR, STATUT, CRITICITE, DATECMD, NUMDOCREQ, idtiers_four, ISCOST}
            rowTBL_VEXC_LISTECMDFOURRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_VEXC_LISTECMDFOURRow)
            Return rowTBL_VEXC_LISTECMDFOURRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_VEXC_LISTECMDFOURDataTable = CType(MyBase.Clone,TBL_VEXC_LISTECMDFOURDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_VEXC_LISTECMDFOURDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIDCMDFOUR = MyBase.Columns("IDCMDFOUR")
            Me.columnNUMDOC = MyBase.Columns("NUMDOC")
            Me.columnIDSTATUT = MyBase.Columns("IDSTATUT")
            Me.columnCODEFOUR = MyBase.Columns("CODEFOUR")
            Me.columnNOMFOUR = MyBase.Columns("NOMFOUR")
            Me.columnREFFOUR = MyBase.Columns("REFFOUR")
            Me.columnOPERATEUR = MyBase.Columns("OPERATEUR")
            Me.columnSTATUT = MyBase.Columns("STATUT")
            Me.columnCRITICITE = MyBase.Columns("CRITICITE")
            Me.columnDATECMD = MyBase.Columns("DATECMD")
            Me.columnNUMDOCREQ = MyBase.Columns("NUMDOCREQ")
            Me.columnidtiers_four = MyBase.Columns("idtiers_four")
            Me.columnISCOST = MyBase.Columns("ISCOST")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIDCMDFOUR = New Global.System.Data.DataColumn("IDCMDFOUR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCMDFOUR)
            Me.columnNUMDOC = New Global.System.Data.DataColumn("NUMDOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMDOC)
            Me.columnIDSTATUT = New Global.System.Data.DataColumn("IDSTATUT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDSTATUT)
            Me.columnCODEFOUR = New Global.System.Data.DataColumn("CODEFOUR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODEFOUR)
            Me.columnNOMFOUR = New Global.System.Data.DataColumn("NOMFOUR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMFOUR)
            Me.columnREFFOUR = New Global.System.Data.DataColumn("REFFOUR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREFFOUR)
            Me.columnOPERATEUR = New Global.System.Data.DataColumn("OPERATEUR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOPERATEUR)
            Me.columnSTATUT = New Global.System.Data.DataColumn("STATUT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTATUT)
            Me.columnCRITICITE = New Global.System.Data.DataColumn("CRITICITE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCRITICITE)
            Me.columnDATECMD = New Global.System.Data.DataColumn("DATECMD", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATECMD)
            Me.columnNUMDOCREQ = New Global.System.Data.DataColumn("NUMDOCREQ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMDOCREQ)
            Me.columnidtiers_four = New Global.System.Data.DataColumn("idtiers_four", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidtiers_four)
            Me.columnISCOST = New Global.System.Data.DataColumn("ISCOST", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnISCOST)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_VEXC_LISTECMDFOURRow() As TBL_VEXC_LISTECMDFOURRow
            Return CType(Me.NewRow,TBL_VEXC_LISTECMDFOURRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_VEXC_LISTECMDFOURRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_VEXC_LISTECMDFOURRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_VEXC_LISTECMDFOURRowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_VEXC_LISTECMDFOURRowChanged(Me, New TBL_VEXC_LISTECMDFOURRowChangeEvent(CType(e.Row,TBL_VEXC_LISTECMDFOURRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_VEXC_LISTECMDFOURRowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_VEXC_LISTECMDFOURRowChanging(Me, New TBL_VEXC_LISTECMDFOURRowChangeEvent(CType(e.Row,TBL_VEXC_LISTECMDFOURRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_VEXC_LISTECMDFOURRowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_VEXC_LISTECMDFOURRowDeleted(Me, New TBL_VEXC_LISTECMDFOURRowChangeEvent(CType(e.Row,TBL_VEXC_LISTECMDFOURRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_VEXC_LISTECMDFOURRowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_VEXC_LISTECMDFOURRowDeleting(Me, New TBL_VEXC_LISTECMDFOURRowChangeEvent(CType(e.Row,TBL_VEXC_LISTECMDFOURRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_VEXC_LISTECMDFOURRow(ByVal row As TBL_VEXC_LISTECMDFOURRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_Exc_ListeCmdFour = New DTS_Exc_ListeCmdFour()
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
            attribute2.FixedValue = "TBL_VEXC_LISTECMDFOURDataTable"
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
    Partial Public Class TBL_VEXC_LISTECMDFOURRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_VEXC_LISTECMDFOUR As TBL_VEXC_LISTECMDFOURDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_VEXC_LISTECMDFOUR = CType(Me.Table,TBL_VEXC_LISTECMDFOURDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCMDFOUR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDFOUR.IDCMDFOURColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCMDFOUR' dans la table 'TBL_VEXC_LISTECMDFOUR' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDFOUR.IDCMDFOURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMDOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDFOUR.NUMDOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NUMDOC' dans la table 'TBL_VEXC_LISTECMDFOUR' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDFOUR.NUMDOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDSTATUT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDFOUR.IDSTATUTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSTATUT' dans la table 'TBL_VEXC_LISTECMDFOUR' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDFOUR.IDSTATUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODEFOUR() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDFOUR.CODEFOURColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CODEFOUR' dans la table 'TBL_VEXC_LISTECMDFOUR' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDFOUR.CODEFOURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOMFOUR() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDFOUR.NOMFOURColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOMFOUR' dans la table 'TBL_VEXC_LISTECMDFOUR' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDFOUR.NOMFOURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REFFOUR() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDFOUR.REFFOURColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REFFOUR' dans la table 'TBL_VEXC_LISTECMDFOUR' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDFOUR.REFFOURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OPERATEUR() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDFOUR.OPERATEURColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'OPERATEUR' dans la table 'TBL_VEXC_LISTECMDFOUR' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDFOUR.OPERATEURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property STATUT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDFOUR.STATUTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'STATUT' dans la table 'TBL_VEXC_LISTECMDFOUR' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDFOUR.STATUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CRITICITE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDFOUR.CRITICITEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CRITICITE' dans la table 'TBL_VEXC_LISTECMDFOUR' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDFOUR.CRITICITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATECMD() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDFOUR.DATECMDColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATECMD' dans la table 'TBL_VEXC_LISTECMDFOUR' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDFOUR.DATECMDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMDOCREQ() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDFOUR.NUMDOCREQColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NUMDOCREQ' dans la table 'TBL_VEXC_LISTECMDFOUR' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDFOUR.NUMDOCREQColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idtiers_four() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDFOUR.idtiers_fourColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idtiers_four' dans la table 'TBL_VEXC_LISTECMDFOUR' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDFOUR.idtiers_fourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ISCOST() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDFOUR.ISCOSTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ISCOST' dans la table 'TBL_VEXC_LISTECMDFOUR' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDFOUR.ISCOSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCMDFOURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDFOUR.IDCMDFOURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCMDFOURNull()
            Me(Me.tableTBL_VEXC_LISTECMDFOUR.IDCMDFOURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDFOUR.NUMDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMDOCNull()
            Me(Me.tableTBL_VEXC_LISTECMDFOUR.NUMDOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDSTATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDFOUR.IDSTATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDSTATUTNull()
            Me(Me.tableTBL_VEXC_LISTECMDFOUR.IDSTATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODEFOURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDFOUR.CODEFOURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODEFOURNull()
            Me(Me.tableTBL_VEXC_LISTECMDFOUR.CODEFOURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMFOURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDFOUR.NOMFOURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMFOURNull()
            Me(Me.tableTBL_VEXC_LISTECMDFOUR.NOMFOURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREFFOURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDFOUR.REFFOURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREFFOURNull()
            Me(Me.tableTBL_VEXC_LISTECMDFOUR.REFFOURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOPERATEURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDFOUR.OPERATEURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOPERATEURNull()
            Me(Me.tableTBL_VEXC_LISTECMDFOUR.OPERATEURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSTATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDFOUR.STATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSTATUTNull()
            Me(Me.tableTBL_VEXC_LISTECMDFOUR.STATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCRITICITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDFOUR.CRITICITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCRITICITENull()
            Me(Me.tableTBL_VEXC_LISTECMDFOUR.CRITICITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATECMDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDFOUR.DATECMDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATECMDNull()
            Me(Me.tableTBL_VEXC_LISTECMDFOUR.DATECMDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMDOCREQNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDFOUR.NUMDOCREQColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMDOCREQNull()
            Me(Me.tableTBL_VEXC_LISTECMDFOUR.NUMDOCREQColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidtiers_fourNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDFOUR.idtiers_fourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidtiers_fourNull()
            Me(Me.tableTBL_VEXC_LISTECMDFOUR.idtiers_fourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsISCOSTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDFOUR.ISCOSTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetISCOSTNull()
            Me(Me.tableTBL_VEXC_LISTECMDFOUR.ISCOSTColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_VEXC_LISTECMDFOURRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_VEXC_LISTECMDFOURRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_VEXC_LISTECMDFOURRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_VEXC_LISTECMDFOURRow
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
