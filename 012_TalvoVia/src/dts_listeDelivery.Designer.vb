'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dts_listeDelivery"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dts_listeDelivery
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_VLIST_DELIVERY As TBL_VLIST_DELIVERYDataTable
    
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
            If (Not (ds.Tables("TBL_VLIST_DELIVERY")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VLIST_DELIVERYDataTable(ds.Tables("TBL_VLIST_DELIVERY")))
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
    Public ReadOnly Property TBL_VLIST_DELIVERY() As TBL_VLIST_DELIVERYDataTable
        Get
            Return Me.tableTBL_VLIST_DELIVERY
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
        Dim cln As dts_listeDelivery = CType(MyBase.Clone,dts_listeDelivery)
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
            If (Not (ds.Tables("TBL_VLIST_DELIVERY")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VLIST_DELIVERYDataTable(ds.Tables("TBL_VLIST_DELIVERY")))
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
        Me.tableTBL_VLIST_DELIVERY = CType(MyBase.Tables("TBL_VLIST_DELIVERY"),TBL_VLIST_DELIVERYDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_VLIST_DELIVERY) Is Nothing) Then
                Me.tableTBL_VLIST_DELIVERY.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dts_listeDelivery"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_VLIST_DELIVERY = New TBL_VLIST_DELIVERYDataTable()
        MyBase.Tables.Add(Me.tableTBL_VLIST_DELIVERY)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_VLIST_DELIVERY() As Boolean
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
        Dim ds As dts_listeDelivery = New dts_listeDelivery()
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
    
    Public Delegate Sub TBL_VLIST_DELIVERYRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_VLIST_DELIVERYRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class TBL_VLIST_DELIVERYDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnIDEXP As Global.System.Data.DataColumn
        
        Private columnNUMDOC As Global.System.Data.DataColumn
        
        Private columnISDROPSHIP As Global.System.Data.DataColumn
        
        Private columnFLAGINTERSITE As Global.System.Data.DataColumn
        
        Private columnCODECLIENT As Global.System.Data.DataColumn
        
        Private columnNOMCLIENT As Global.System.Data.DataColumn
        
        Private columnCODETRANS As Global.System.Data.DataColumn
        
        Private columnNOMTRANS As Global.System.Data.DataColumn
        
        Private columnCMDCLIENT As Global.System.Data.DataColumn
        
        Private columnAWB As Global.System.Data.DataColumn
        
        Private columnDOCEXPORT As Global.System.Data.DataColumn
        
        Private columnDATEEXP As Global.System.Data.DataColumn
        
        Private columnDATEDOCDOUANE As Global.System.Data.DataColumn
        
        Private columnDATEHANDDELIVERED As Global.System.Data.DataColumn
        
        Private columnDATECOLLECTEDBYFA As Global.System.Data.DataColumn
        
        Private columnDATESHIPPED As Global.System.Data.DataColumn
        
        Private columnTYPES As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_VLIST_DELIVERY"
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
        Public ReadOnly Property IDEXPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDEXP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUMDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMDOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ISDROPSHIPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnISDROPSHIP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FLAGINTERSITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFLAGINTERSITE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CODECLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODECLIENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NOMCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMCLIENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CODETRANSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODETRANS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NOMTRANSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMTRANS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CMDCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCMDCLIENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AWBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAWB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DOCEXPORTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDOCEXPORT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATEEXPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATEEXP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATEDOCDOUANEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATEDOCDOUANE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATEHANDDELIVEREDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATEHANDDELIVERED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATECOLLECTEDBYFAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATECOLLECTEDBYFA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATESHIPPEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATESHIPPED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TYPESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTYPES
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_VLIST_DELIVERYRow
            Get
                Return CType(Me.Rows(index),TBL_VLIST_DELIVERYRow)
            End Get
        End Property
        
        Public Event TBL_VLIST_DELIVERYRowChanging As TBL_VLIST_DELIVERYRowChangeEventHandler
        
        Public Event TBL_VLIST_DELIVERYRowChanged As TBL_VLIST_DELIVERYRowChangeEventHandler
        
        Public Event TBL_VLIST_DELIVERYRowDeleting As TBL_VLIST_DELIVERYRowChangeEventHandler
        
        Public Event TBL_VLIST_DELIVERYRowDeleted As TBL_VLIST_DELIVERYRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_VLIST_DELIVERYRow(ByVal row As TBL_VLIST_DELIVERYRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_VLIST_DELIVERYRow( _
                    ByVal IDEXP As Integer,  _
                    ByVal NUMDOC As String,  _
                    ByVal ISDROPSHIP As Boolean,  _
                    ByVal FLAGINTERSITE As Boolean,  _
                    ByVal CODECLIENT As String,  _
                    ByVal NOMCLIENT As String,  _
                    ByVal CODETRANS As String,  _
                    ByVal NOMTRANS As String,  _
                    ByVal CMDCLIENT As String,  _
                    ByVal AWB As String,  _
                    ByVal DOCEXPORT As String,  _
                    ByVal DATEEXP As Date,  _
                    ByVal DATEDOCDOUANE As Date,  _
                    ByVal DATEHANDDELIVERED As Date,  _
                    ByVal DATECOLLECTEDBYFA As Date,  _
                    ByVal DATESHIPPED As Date,  _
                    ByVal TYPES As String) As TBL_VLIST_DELIVERYRow
            Dim rowTBL_VLIST_DELIVERYRow As TBL_VLIST_DELIVERYRow = CType(Me.NewRow,TBL_VLIST_DELIVERYRow)
            Dim columnValuesArray() As Object = New Object() {IDEXP, NUMDOC, ISDROPSHIP, FLAGINTERSITE, CODECLIENT, NOMCLIENT, CODETRANS, NOMTRANS, CMDCLIENT, AWB, DOCEXPORT, DATEEXP, DATEDOCDOUANE, DATEHANDDELIVERED, DATECOLLECTEDBYFA, DATESHIPPED, TYPES}
            rowTBL_VLIST_DELIVERYRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_VLIST_DELIVERYRow)
            Return rowTBL_VLIST_DELIVERYRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_VLIST_DELIVERYDataTable = CType(MyBase.Clone,TBL_VLIST_DELIVERYDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_VLIST_DELIVERYDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIDEXP = MyBase.Columns("IDEXP")
            Me.columnNUMDOC = MyBase.Columns("NUMDOC")
            Me.columnISDROPSHIP = MyBase.Columns("ISDROPSHIP")
            Me.columnFLAGINTERSITE = MyBase.Columns("FLAGINTERSITE")
            Me.columnCODECLIENT = MyBase.Columns("CODECLIENT")
            Me.columnNOMCLIENT = MyBase.Columns("NOMCLIENT")
            Me.columnCODETRANS = MyBase.Columns("CODETRANS")
            Me.columnNOMTRANS = MyBase.Columns("NOMTRANS")
            Me.columnCMDCLIENT = MyBase.Columns("CMDCLIENT")
            Me.columnAWB = MyBase.Columns("AWB")
            Me.columnDOCEXPORT = MyBase.Columns("DOCEXPORT")
            Me.columnDATEEXP = MyBase.Columns("DATEEXP")
            Me.columnDATEDOCDOUANE = MyBase.Columns("DATEDOCDOUANE")
            Me.columnDATEHANDDELIVERED = MyBase.Columns("DATEHANDDELIVERED")
            Me.columnDATECOLLECTEDBYFA = MyBase.Columns("DATECOLLECTEDBYFA")
            Me.columnDATESHIPPED = MyBase.Columns("DATESHIPPED")
            Me.columnTYPES = MyBase.Columns("TYPES")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIDEXP = New Global.System.Data.DataColumn("IDEXP", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDEXP)
            Me.columnNUMDOC = New Global.System.Data.DataColumn("NUMDOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMDOC)
            Me.columnISDROPSHIP = New Global.System.Data.DataColumn("ISDROPSHIP", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnISDROPSHIP)
            Me.columnFLAGINTERSITE = New Global.System.Data.DataColumn("FLAGINTERSITE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFLAGINTERSITE)
            Me.columnCODECLIENT = New Global.System.Data.DataColumn("CODECLIENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODECLIENT)
            Me.columnNOMCLIENT = New Global.System.Data.DataColumn("NOMCLIENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMCLIENT)
            Me.columnCODETRANS = New Global.System.Data.DataColumn("CODETRANS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODETRANS)
            Me.columnNOMTRANS = New Global.System.Data.DataColumn("NOMTRANS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMTRANS)
            Me.columnCMDCLIENT = New Global.System.Data.DataColumn("CMDCLIENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCMDCLIENT)
            Me.columnAWB = New Global.System.Data.DataColumn("AWB", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAWB)
            Me.columnDOCEXPORT = New Global.System.Data.DataColumn("DOCEXPORT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDOCEXPORT)
            Me.columnDATEEXP = New Global.System.Data.DataColumn("DATEEXP", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATEEXP)
            Me.columnDATEDOCDOUANE = New Global.System.Data.DataColumn("DATEDOCDOUANE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATEDOCDOUANE)
            Me.columnDATEHANDDELIVERED = New Global.System.Data.DataColumn("DATEHANDDELIVERED", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATEHANDDELIVERED)
            Me.columnDATECOLLECTEDBYFA = New Global.System.Data.DataColumn("DATECOLLECTEDBYFA", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATECOLLECTEDBYFA)
            Me.columnDATESHIPPED = New Global.System.Data.DataColumn("DATESHIPPED", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATESHIPPED)
            Me.columnTYPES = New Global.System.Data.DataColumn("TYPES", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTYPES)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_VLIST_DELIVERYRow() As TBL_VLIST_DELIVERYRow
            Return CType(Me.NewRow,TBL_VLIST_DELIVERYRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_VLIST_DELIVERYRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_VLIST_DELIVERYRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TBL_VLIST_DELIVERYRowChanged(Me, New TBL_VLIST_DELIVERYRowChangeEvent(CType(e.Row,TBL_VLIST_DELIVERYRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TBL_VLIST_DELIVERYRowChanging(Me, New TBL_VLIST_DELIVERYRowChangeEvent(CType(e.Row,TBL_VLIST_DELIVERYRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TBL_VLIST_DELIVERYRowDeleted(Me, New TBL_VLIST_DELIVERYRowChangeEvent(CType(e.Row,TBL_VLIST_DELIVERYRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TBL_VLIST_DELIVERYRowDeleting(Me, New TBL_VLIST_DELIVERYRowChangeEvent(CType(e.Row,TBL_VLIST_DELIVERYRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_VLIST_DELIVERYRow(ByVal row As TBL_VLIST_DELIVERYRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dts_listeDelivery = New dts_listeDelivery()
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
            attribute2.FixedValue = "TBL_VLIST_DELIVERYDataTable"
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
    Public Class TBL_VLIST_DELIVERYRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_VLIST_DELIVERY As TBL_VLIST_DELIVERYDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_VLIST_DELIVERY = CType(Me.Table,TBL_VLIST_DELIVERYDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDEXP() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLIST_DELIVERY.IDEXPColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDEXP' dans la table 'TBL_VLIST_DELIVERY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLIST_DELIVERY.IDEXPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMDOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLIST_DELIVERY.NUMDOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NUMDOC' dans la table 'TBL_VLIST_DELIVERY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLIST_DELIVERY.NUMDOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ISDROPSHIP() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLIST_DELIVERY.ISDROPSHIPColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ISDROPSHIP' dans la table 'TBL_VLIST_DELIVERY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLIST_DELIVERY.ISDROPSHIPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FLAGINTERSITE() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLIST_DELIVERY.FLAGINTERSITEColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FLAGINTERSITE' dans la table 'TBL_VLIST_DELIVERY' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLIST_DELIVERY.FLAGINTERSITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODECLIENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLIST_DELIVERY.CODECLIENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CODECLIENT' dans la table 'TBL_VLIST_DELIVERY' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLIST_DELIVERY.CODECLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOMCLIENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLIST_DELIVERY.NOMCLIENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOMCLIENT' dans la table 'TBL_VLIST_DELIVERY' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLIST_DELIVERY.NOMCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODETRANS() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLIST_DELIVERY.CODETRANSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CODETRANS' dans la table 'TBL_VLIST_DELIVERY' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLIST_DELIVERY.CODETRANSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOMTRANS() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLIST_DELIVERY.NOMTRANSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOMTRANS' dans la table 'TBL_VLIST_DELIVERY' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLIST_DELIVERY.NOMTRANSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CMDCLIENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLIST_DELIVERY.CMDCLIENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CMDCLIENT' dans la table 'TBL_VLIST_DELIVERY' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLIST_DELIVERY.CMDCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AWB() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLIST_DELIVERY.AWBColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'AWB' dans la table 'TBL_VLIST_DELIVERY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLIST_DELIVERY.AWBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DOCEXPORT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLIST_DELIVERY.DOCEXPORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DOCEXPORT' dans la table 'TBL_VLIST_DELIVERY' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLIST_DELIVERY.DOCEXPORTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATEEXP() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLIST_DELIVERY.DATEEXPColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATEEXP' dans la table 'TBL_VLIST_DELIVERY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLIST_DELIVERY.DATEEXPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATEDOCDOUANE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLIST_DELIVERY.DATEDOCDOUANEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATEDOCDOUANE' dans la table 'TBL_VLIST_DELIVERY' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLIST_DELIVERY.DATEDOCDOUANEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATEHANDDELIVERED() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLIST_DELIVERY.DATEHANDDELIVEREDColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATEHANDDELIVERED' dans la table 'TBL_VLIST_DELIVERY' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLIST_DELIVERY.DATEHANDDELIVEREDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATECOLLECTEDBYFA() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLIST_DELIVERY.DATECOLLECTEDBYFAColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATECOLLECTEDBYFA' dans la table 'TBL_VLIST_DELIVERY' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLIST_DELIVERY.DATECOLLECTEDBYFAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATESHIPPED() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLIST_DELIVERY.DATESHIPPEDColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATESHIPPED' dans la table 'TBL_VLIST_DELIVERY' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLIST_DELIVERY.DATESHIPPEDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TYPES() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLIST_DELIVERY.TYPESColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TYPES' dans la table 'TBL_VLIST_DELIVERY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLIST_DELIVERY.TYPESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDEXPNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLIST_DELIVERY.IDEXPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDEXPNull()
            Me(Me.tableTBL_VLIST_DELIVERY.IDEXPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLIST_DELIVERY.NUMDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMDOCNull()
            Me(Me.tableTBL_VLIST_DELIVERY.NUMDOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsISDROPSHIPNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLIST_DELIVERY.ISDROPSHIPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetISDROPSHIPNull()
            Me(Me.tableTBL_VLIST_DELIVERY.ISDROPSHIPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFLAGINTERSITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLIST_DELIVERY.FLAGINTERSITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFLAGINTERSITENull()
            Me(Me.tableTBL_VLIST_DELIVERY.FLAGINTERSITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODECLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLIST_DELIVERY.CODECLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODECLIENTNull()
            Me(Me.tableTBL_VLIST_DELIVERY.CODECLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLIST_DELIVERY.NOMCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMCLIENTNull()
            Me(Me.tableTBL_VLIST_DELIVERY.NOMCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODETRANSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLIST_DELIVERY.CODETRANSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODETRANSNull()
            Me(Me.tableTBL_VLIST_DELIVERY.CODETRANSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMTRANSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLIST_DELIVERY.NOMTRANSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMTRANSNull()
            Me(Me.tableTBL_VLIST_DELIVERY.NOMTRANSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCMDCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLIST_DELIVERY.CMDCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCMDCLIENTNull()
            Me(Me.tableTBL_VLIST_DELIVERY.CMDCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAWBNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLIST_DELIVERY.AWBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAWBNull()
            Me(Me.tableTBL_VLIST_DELIVERY.AWBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDOCEXPORTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLIST_DELIVERY.DOCEXPORTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDOCEXPORTNull()
            Me(Me.tableTBL_VLIST_DELIVERY.DOCEXPORTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATEEXPNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLIST_DELIVERY.DATEEXPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATEEXPNull()
            Me(Me.tableTBL_VLIST_DELIVERY.DATEEXPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATEDOCDOUANENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLIST_DELIVERY.DATEDOCDOUANEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATEDOCDOUANENull()
            Me(Me.tableTBL_VLIST_DELIVERY.DATEDOCDOUANEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATEHANDDELIVEREDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLIST_DELIVERY.DATEHANDDELIVEREDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATEHANDDELIVEREDNull()
            Me(Me.tableTBL_VLIST_DELIVERY.DATEHANDDELIVEREDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATECOLLECTEDBYFANull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLIST_DELIVERY.DATECOLLECTEDBYFAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATECOLLECTEDBYFANull()
            Me(Me.tableTBL_VLIST_DELIVERY.DATECOLLECTEDBYFAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATESHIPPEDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLIST_DELIVERY.DATESHIPPEDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATESHIPPEDNull()
            Me(Me.tableTBL_VLIST_DELIVERY.DATESHIPPEDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTYPESNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLIST_DELIVERY.TYPESColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTYPESNull()
            Me(Me.tableTBL_VLIST_DELIVERY.TYPESColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_VLIST_DELIVERYRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_VLIST_DELIVERYRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_VLIST_DELIVERYRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_VLIST_DELIVERYRow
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
