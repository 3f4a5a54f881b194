Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dts_lgnCmdClient"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dts_lgnCmdClient
    Inherits Global.System.Data.DataSet
    
    Private tableVLGNCMDCLIENT As VLGNCMDCLIENTDataTable
    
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
            If (Not (ds.Tables("VLGNCMDCLIENT")) Is Nothing) Then
                MyBase.Tables.Add(New VLGNCMDCLIENTDataTable(ds.Tables("VLGNCMDCLIENT")))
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
    Public ReadOnly Property VLGNCMDCLIENT() As VLGNCMDCLIENTDataTable
        Get
            Return Me.tableVLGNCMDCLIENT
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
        Dim cln As dts_lgnCmdClient = CType(MyBase.Clone,dts_lgnCmdClient)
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
            If (Not (ds.Tables("VLGNCMDCLIENT")) Is Nothing) Then
                MyBase.Tables.Add(New VLGNCMDCLIENTDataTable(ds.Tables("VLGNCMDCLIENT")))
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
        Me.tableVLGNCMDCLIENT = CType(MyBase.Tables("VLGNCMDCLIENT"),VLGNCMDCLIENTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableVLGNCMDCLIENT) Is Nothing) Then
                Me.tableVLGNCMDCLIENT.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dts_lgnCmdClient"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dts_lgnCmdClient.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableVLGNCMDCLIENT = New VLGNCMDCLIENTDataTable()
        MyBase.Tables.Add(Me.tableVLGNCMDCLIENT)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeVLGNCMDCLIENT() As Boolean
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
        Dim ds As dts_lgnCmdClient = New dts_lgnCmdClient()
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
    
    Public Delegate Sub VLGNCMDCLIENTRowChangeEventHandler(ByVal sender As Object, ByVal e As VLGNCMDCLIENTRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class VLGNCMDCLIENTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnTYPEORIGINE As Global.System.Data.DataColumn
        
        Private columnLIENLGNPO As Global.System.Data.DataColumn
        
        Private columnCOND As Global.System.Data.DataColumn
        
        Private columnNOMTIERS As Global.System.Data.DataColumn
        
        Private columnTYPEINTERCHANGE As Global.System.Data.DataColumn
        
        Private columnIDDEVISCLIENT As Global.System.Data.DataColumn
        
        Private columnPN As Global.System.Data.DataColumn
        
        Private columnTRIMPN As Global.System.Data.DataColumn
        
        Private columnDANGEREUX As Global.System.Data.DataColumn
        
        Private columnALTPN As Global.System.Data.DataColumn
        
        Private columnUNITCANBESPLIT As Global.System.Data.DataColumn
        
        Private columnUOMV As Global.System.Data.DataColumn
        
        Private columnDESCR As Global.System.Data.DataColumn
        
        Private columnQTEQUOT As Global.System.Data.DataColumn
        
        Private columnQTEDELIVERED As Global.System.Data.DataColumn
        
        Private columnQTETORECEIVEINPO As Global.System.Data.DataColumn
        
        Private columnQTEBOOKEDTODELIVER As Global.System.Data.DataColumn
        
        Private columnORIGINE As Global.System.Data.DataColumn
        
        Private columnNUMDOC As Global.System.Data.DataColumn
        
        Private columndevise As Global.System.Data.DataColumn
        
        Private columnIDLGNCMDCLIENT As Global.System.Data.DataColumn
        
        Private columnIDREF As Global.System.Data.DataColumn
        
        Private columnIDREFPARENT As Global.System.Data.DataColumn
        
        Private columnIDCMDCLIENT As Global.System.Data.DataColumn
        
        Private columnIDLGNORIGINE As Global.System.Data.DataColumn
        
        Private columnIDCOND As Global.System.Data.DataColumn
        
        Private columnIDLGNDEVISCLIENT As Global.System.Data.DataColumn
        
        Private columnIDINCOTERM As Global.System.Data.DataColumn
        
        Private columnIDTIERSORIGINE As Global.System.Data.DataColumn
        
        Private columnIDDEVISEV As Global.System.Data.DataColumn
        
        Private columnIDUOMV As Global.System.Data.DataColumn
        
        Private columnIDUOMA As Global.System.Data.DataColumn
        
        Private columnIDDEVISEA As Global.System.Data.DataColumn
        
        Private columnIDKITPARENT As Global.System.Data.DataColumn
        
        Private columnIDPRESTATION As Global.System.Data.DataColumn
        
        Private columnIDLGNE As Global.System.Data.DataColumn
        
        Private columnSELECTION As Global.System.Data.DataColumn
        
        Private columnQTE As Global.System.Data.DataColumn
        
        Private columnBORNEMIN As Global.System.Data.DataColumn
        
        Private columnBORNEMAX As Global.System.Data.DataColumn
        
        Private columnPRIXREMISE As Global.System.Data.DataColumn
        
        Private columnRANG As Global.System.Data.DataColumn
        
        Private columnCOMMENTAIRE As Global.System.Data.DataColumn
        
        Private columnDELAIS As Global.System.Data.DataColumn
        
        Private columnPRIXUNITV As Global.System.Data.DataColumn
        
        Private columnPRIXUNITA As Global.System.Data.DataColumn
        
        Private columnMOQ As Global.System.Data.DataColumn
        
        Private columnAGENT As Global.System.Data.DataColumn
        
        Private columnCERTIFICATION As Global.System.Data.DataColumn
        
        Private columnDELAISA As Global.System.Data.DataColumn
        
        Private columnMOQA As Global.System.Data.DataColumn
        
        Private columnMOVA As Global.System.Data.DataColumn
        
        Private columnMLVA As Global.System.Data.DataColumn
        
        Private columnKIT As Global.System.Data.DataColumn
        
        Private columnDROPSHIPMENT As Global.System.Data.DataColumn
        
        Private columnSN As Global.System.Data.DataColumn
        
        Private columnUSER As Global.System.Data.DataColumn
        
        Private columnDATE As Global.System.Data.DataColumn
        
        Private columnEXCHANGERATEDATE As Global.System.Data.DataColumn
        
        Private columnIDCLIENT As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "VLGNCMDCLIENT"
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
        Public ReadOnly Property TYPEORIGINEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTYPEORIGINE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LIENLGNPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLIENLGNPO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CONDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOND
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NOMTIERSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMTIERS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TYPEINTERCHANGEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTYPEINTERCHANGE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDDEVISCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDEVISCLIENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TRIMPNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTRIMPN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DANGEREUXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDANGEREUX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ALTPNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnALTPN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UNITCANBESPLITColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUNITCANBESPLIT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UOMVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUOMV
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESCRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTEQUOTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTEQUOT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTEDELIVEREDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTEDELIVERED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTETORECEIVEINPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTETORECEIVEINPO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTEBOOKEDTODELIVERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTEBOOKEDTODELIVER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ORIGINEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnORIGINE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUMDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMDOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property deviseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndevise
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDLGNCMDCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDLGNCMDCLIENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDREFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDREF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDREFPARENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDREFPARENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCMDCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCMDCLIENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDLGNORIGINEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDLGNORIGINE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCONDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCOND
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDLGNDEVISCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDLGNDEVISCLIENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDINCOTERMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDINCOTERM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDTIERSORIGINEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDTIERSORIGINE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDDEVISEVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDEVISEV
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDUOMVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDUOMV
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDUOMAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDUOMA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDDEVISEAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDEVISEA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDKITPARENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDKITPARENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDPRESTATIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDPRESTATION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDLGNEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDLGNE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SELECTIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSELECTION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BORNEMINColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBORNEMIN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BORNEMAXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBORNEMAX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRIXREMISEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIXREMISE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRANG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COMMENTAIREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMMENTAIRE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DELAISColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDELAIS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRIXUNITVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIXUNITV
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRIXUNITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIXUNITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MOQColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMOQ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AGENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAGENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CERTIFICATIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCERTIFICATION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DELAISAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDELAISA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MOQAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMOQA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MOVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMOVA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MLVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMLVA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KITColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKIT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DROPSHIPMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDROPSHIPMENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property USERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EXCHANGERATEDATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEXCHANGERATEDATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCLIENT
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As VLGNCMDCLIENTRow
            Get
                Return CType(Me.Rows(index),VLGNCMDCLIENTRow)
            End Get
        End Property
        
        Public Event VLGNCMDCLIENTRowChanging As VLGNCMDCLIENTRowChangeEventHandler
        
        Public Event VLGNCMDCLIENTRowChanged As VLGNCMDCLIENTRowChangeEventHandler
        
        Public Event VLGNCMDCLIENTRowDeleting As VLGNCMDCLIENTRowChangeEventHandler
        
        Public Event VLGNCMDCLIENTRowDeleted As VLGNCMDCLIENTRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddVLGNCMDCLIENTRow(ByVal row As VLGNCMDCLIENTRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddVLGNCMDCLIENTRow( _
                    ByVal TYPEORIGINE As Integer,  _
                    ByVal LIENLGNPO As Integer,  _
                    ByVal COND As String,  _
                    ByVal NOMTIERS As String,  _
                    ByVal TYPEINTERCHANGE As String,  _
                    ByVal IDDEVISCLIENT As Integer,  _
                    ByVal PN As String,  _
                    ByVal TRIMPN As String,  _
                    ByVal DANGEREUX As Boolean,  _
                    ByVal ALTPN As String,  _
                    ByVal UNITCANBESPLIT As Boolean,  _
                    ByVal UOMV As String,  _
                    ByVal DESCR As String,  _
                    ByVal QTEQUOT As Decimal,  _
                    ByVal QTEDELIVERED As Decimal,  _
                    ByVal QTETORECEIVEINPO As Decimal,  _
                    ByVal QTEBOOKEDTODELIVER As Decimal,  _
                    ByVal ORIGINE As String,  _
                    ByVal NUMDOC As String,  _
                    ByVal devise As String,  _
                    ByVal IDLGNCMDCLIENT As Integer,  _
                    ByVal IDREF As Integer,  _
                    ByVal IDREFPARENT As Integer,  _
                    ByVal IDCMDCLIENT As Integer,  _
                    ByVal IDLGNORIGINE As Integer,  _
                    ByVal IDCOND As Integer,  _
                    ByVal IDLGNDEVISCLIENT As Integer,  _
                    ByVal IDINCOTERM As Integer,  _
                    ByVal IDTIERSORIGINE As Integer,  _
                    ByVal IDDEVISEV As Integer,  _
                    ByVal IDUOMV As Integer,  _
                    ByVal IDUOMA As Integer,  _
                    ByVal IDDEVISEA As Integer,  _
                    ByVal IDKITPARENT As Integer,  _
                    ByVal IDPRESTATION As Integer,  _
                    ByVal IDLGNE As Integer,  _
                    ByVal SELECTION As Boolean,  _
                    ByVal QTE As Decimal,  _
                    ByVal BORNEMIN As Decimal,  _
                    ByVal BORNEMAX As Decimal,  _
                    ByVal PRIXREMISE As Decimal,  _
                    ByVal RANG As Integer,  _
                    ByVal COMMENTAIRE As String,  _
                    ByVal DELAIS As Integer,  _
                    ByVal PRIXUNITV As Decimal,  _
                    ByVal PRIXUNITA As Decimal,  _
                    ByVal MOQ As Decimal,  _
                    ByVal AGENT As Decimal,  _
                    ByVal CERTIFICATION As String,  _
                    ByVal DELAISA As Integer,  _
                    ByVal MOQA As Decimal,  _
                    ByVal MOVA As Decimal,  _
                    ByVal MLVA As Decimal,  _
                    ByVal KIT As Boolean,  _
                    ByVal DROPSHIPMENT As Boolean,  _
                    ByVal SN As String,  _
                    ByVal USER As Integer,  _
                    ByVal _DATE As Date,  _
                    ByVal EXCHANGERATEDATE As Date,  _
                    ByVal IDCLIENT As Integer) As VLGNCMDCLIENTRow
            Dim rowVLGNCMDCLIENTRow As VLGNCMDCLIENTRow = CType(Me.NewRow,VLGNCMDCLIENTRow)
            Dim columnValuesArray() As Object = New Object() {TYPEORIGINE, LIENLGNPO, COND, NOMTIERS, TYPEINTERCHANGE, IDDEVISCLIENT, PN, TRIMPN, DANGEREUX, ALTPN, UNITCANBESPLIT, UOMV, DESCR, QTEQUOT, QTEDELIVERED, QTETORECEIVEINPO, QTEBOOKEDTODELIVER, ORIGINE, NUMDOC, devise, IDLGNCMDCLIENT, IDREF, IDREFPARENT, IDCMDCLIENT, IDLGNORIGINE, IDCOND, IDLGNDEVISCLIENT, IDINCOTERM, IDTIERSORIGINE, IDDEVISEV, IDUOMV, IDUOMA, IDDEVISEA, IDKITPARENT, IDPRESTATION, IDLGNE, SELECTION, QTE, BORNEMIN, BORNEMAX, PRIXREMISE, RANG, COMMENTAIRE, DELAIS, PRIXUNITV, PRIXUNITA, MOQ, AGENT, CERTIFICATION, DELAISA, MOQA, MOVA, MLVA, KIT, DROPSHIPMENT, SN, USER, _DATE, EXCHANGERATEDATE, IDCLIENT}
            rowVLGNCMDCLIENTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowVLGNCMDCLIENTRow)
            Return rowVLGNCMDCLIENTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByIDLGNCMDCLIENT(ByVal IDLGNCMDCLIENT As Integer) As VLGNCMDCLIENTRow
            Return CType(Me.Rows.Find(New Object() {IDLGNCMDCLIENT}),VLGNCMDCLIENTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As VLGNCMDCLIENTDataTable = CType(MyBase.Clone,VLGNCMDCLIENTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New VLGNCMDCLIENTDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnTYPEORIGINE = MyBase.Columns("TYPEORIGINE")
            Me.columnLIENLGNPO = MyBase.Columns("LIENLGNPO")
            Me.columnCOND = MyBase.Columns("COND")
            Me.columnNOMTIERS = MyBase.Columns("NOMTIERS")
            Me.columnTYPEINTERCHANGE = MyBase.Columns("TYPEINTERCHANGE")
            Me.columnIDDEVISCLIENT = MyBase.Columns("IDDEVISCLIENT")
            Me.columnPN = MyBase.Columns("PN")
            Me.columnTRIMPN = MyBase.Columns("TRIMPN")
            Me.columnDANGEREUX = MyBase.Columns("DANGEREUX")
            Me.columnALTPN = MyBase.Columns("ALTPN")
            Me.columnUNITCANBESPLIT = MyBase.Columns("UNITCANBESPLIT")
            Me.columnUOMV = MyBase.Columns("UOMV")
            Me.columnDESCR = MyBase.Columns("DESCR")
            Me.columnQTEQUOT = MyBase.Columns("QTEQUOT")
            Me.columnQTEDELIVERED = MyBase.Columns("QTEDELIVERED")
            Me.columnQTETORECEIVEINPO = MyBase.Columns("QTETORECEIVEINPO")
            Me.columnQTEBOOKEDTODELIVER = MyBase.Columns("QTEBOOKEDTODELIVER")
            Me.columnORIGINE = MyBase.Columns("ORIGINE")
            Me.columnNUMDOC = MyBase.Columns("NUMDOC")
            Me.columndevise = MyBase.Columns("devise")
            Me.columnIDLGNCMDCLIENT = MyBase.Columns("IDLGNCMDCLIENT")
            Me.columnIDREF = MyBase.Columns("IDREF")
            Me.columnIDREFPARENT = MyBase.Columns("IDREFPARENT")
            Me.columnIDCMDCLIENT = MyBase.Columns("IDCMDCLIENT")
            Me.columnIDLGNORIGINE = MyBase.Columns("IDLGNORIGINE")
            Me.columnIDCOND = MyBase.Columns("IDCOND")
            Me.columnIDLGNDEVISCLIENT = MyBase.Columns("IDLGNDEVISCLIENT")
            Me.columnIDINCOTERM = MyBase.Columns("IDINCOTERM")
            Me.columnIDTIERSORIGINE = MyBase.Columns("IDTIERSORIGINE")
            Me.columnIDDEVISEV = MyBase.Columns("IDDEVISEV")
            Me.columnIDUOMV = MyBase.Columns("IDUOMV")
            Me.columnIDUOMA = MyBase.Columns("IDUOMA")
            Me.columnIDDEVISEA = MyBase.Columns("IDDEVISEA")
            Me.columnIDKITPARENT = MyBase.Columns("IDKITPARENT")
            Me.columnIDPRESTATION = MyBase.Columns("IDPRESTATION")
            Me.columnIDLGNE = MyBase.Columns("IDLGNE")
            Me.columnSELECTION = MyBase.Columns("SELECTION")
            Me.columnQTE = MyBase.Columns("QTE")
            Me.columnBORNEMIN = MyBase.Columns("BORNEMIN")
            Me.columnBORNEMAX = MyBase.Columns("BORNEMAX")
            Me.columnPRIXREMISE = MyBase.Columns("PRIXREMISE")
            Me.columnRANG = MyBase.Columns("RANG")
            Me.columnCOMMENTAIRE = MyBase.Columns("COMMENTAIRE")
            Me.columnDELAIS = MyBase.Columns("DELAIS")
            Me.columnPRIXUNITV = MyBase.Columns("PRIXUNITV")
            Me.columnPRIXUNITA = MyBase.Columns("PRIXUNITA")
            Me.columnMOQ = MyBase.Columns("MOQ")
            Me.columnAGENT = MyBase.Columns("AGENT")
            Me.columnCERTIFICATION = MyBase.Columns("CERTIFICATION")
            Me.columnDELAISA = MyBase.Columns("DELAISA")
            Me.columnMOQA = MyBase.Columns("MOQA")
            Me.columnMOVA = MyBase.Columns("MOVA")
            Me.columnMLVA = MyBase.Columns("MLVA")
            Me.columnKIT = MyBase.Columns("KIT")
            Me.columnDROPSHIPMENT = MyBase.Columns("DROPSHIPMENT")
            Me.columnSN = MyBase.Columns("SN")
            Me.columnUSER = MyBase.Columns("USER")
            Me.columnDATE = MyBase.Columns("DATE")
            Me.columnEXCHANGERATEDATE = MyBase.Columns("EXCHANGERATEDATE")
            Me.columnIDCLIENT = MyBase.Columns("IDCLIENT")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnTYPEORIGINE = New Global.System.Data.DataColumn("TYPEORIGINE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTYPEORIGINE)
            Me.columnLIENLGNPO = New Global.System.Data.DataColumn("LIENLGNPO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLIENLGNPO)
            Me.columnCOND = New Global.System.Data.DataColumn("COND", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOND)
            Me.columnNOMTIERS = New Global.System.Data.DataColumn("NOMTIERS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMTIERS)
            Me.columnTYPEINTERCHANGE = New Global.System.Data.DataColumn("TYPEINTERCHANGE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTYPEINTERCHANGE)
            Me.columnIDDEVISCLIENT = New Global.System.Data.DataColumn("IDDEVISCLIENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDEVISCLIENT)
            Me.columnPN = New Global.System.Data.DataColumn("PN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPN)
            Me.columnTRIMPN = New Global.System.Data.DataColumn("TRIMPN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRIMPN)
            Me.columnDANGEREUX = New Global.System.Data.DataColumn("DANGEREUX", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDANGEREUX)
            Me.columnALTPN = New Global.System.Data.DataColumn("ALTPN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnALTPN)
            Me.columnUNITCANBESPLIT = New Global.System.Data.DataColumn("UNITCANBESPLIT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUNITCANBESPLIT)
            Me.columnUOMV = New Global.System.Data.DataColumn("UOMV", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUOMV)
            Me.columnDESCR = New Global.System.Data.DataColumn("DESCR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCR)
            Me.columnQTEQUOT = New Global.System.Data.DataColumn("QTEQUOT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTEQUOT)
            Me.columnQTEDELIVERED = New Global.System.Data.DataColumn("QTEDELIVERED", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTEDELIVERED)
            Me.columnQTETORECEIVEINPO = New Global.System.Data.DataColumn("QTETORECEIVEINPO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTETORECEIVEINPO)
            Me.columnQTEBOOKEDTODELIVER = New Global.System.Data.DataColumn("QTEBOOKEDTODELIVER", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTEBOOKEDTODELIVER)
            Me.columnORIGINE = New Global.System.Data.DataColumn("ORIGINE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORIGINE)
            Me.columnNUMDOC = New Global.System.Data.DataColumn("NUMDOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMDOC)
            Me.columndevise = New Global.System.Data.DataColumn("devise", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndevise)
            Me.columnIDLGNCMDCLIENT = New Global.System.Data.DataColumn("IDLGNCMDCLIENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDLGNCMDCLIENT)
            Me.columnIDREF = New Global.System.Data.DataColumn("IDREF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDREF)
            Me.columnIDREFPARENT = New Global.System.Data.DataColumn("IDREFPARENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDREFPARENT)
            Me.columnIDCMDCLIENT = New Global.System.Data.DataColumn("IDCMDCLIENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCMDCLIENT)
            Me.columnIDLGNORIGINE = New Global.System.Data.DataColumn("IDLGNORIGINE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDLGNORIGINE)
            Me.columnIDCOND = New Global.System.Data.DataColumn("IDCOND", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCOND)
            Me.columnIDLGNDEVISCLIENT = New Global.System.Data.DataColumn("IDLGNDEVISCLIENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDLGNDEVISCLIENT)
            Me.columnIDINCOTERM = New Global.System.Data.DataColumn("IDINCOTERM", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDINCOTERM)
            Me.columnIDTIERSORIGINE = New Global.System.Data.DataColumn("IDTIERSORIGINE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDTIERSORIGINE)
            Me.columnIDDEVISEV = New Global.System.Data.DataColumn("IDDEVISEV", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDEVISEV)
            Me.columnIDUOMV = New Global.System.Data.DataColumn("IDUOMV", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDUOMV)
            Me.columnIDUOMA = New Global.System.Data.DataColumn("IDUOMA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDUOMA)
            Me.columnIDDEVISEA = New Global.System.Data.DataColumn("IDDEVISEA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDEVISEA)
            Me.columnIDKITPARENT = New Global.System.Data.DataColumn("IDKITPARENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDKITPARENT)
            Me.columnIDPRESTATION = New Global.System.Data.DataColumn("IDPRESTATION", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDPRESTATION)
            Me.columnIDLGNE = New Global.System.Data.DataColumn("IDLGNE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDLGNE)
            Me.columnSELECTION = New Global.System.Data.DataColumn("SELECTION", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSELECTION)
            Me.columnQTE = New Global.System.Data.DataColumn("QTE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTE)
            Me.columnBORNEMIN = New Global.System.Data.DataColumn("BORNEMIN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBORNEMIN)
            Me.columnBORNEMAX = New Global.System.Data.DataColumn("BORNEMAX", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBORNEMAX)
            Me.columnPRIXREMISE = New Global.System.Data.DataColumn("PRIXREMISE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIXREMISE)
            Me.columnRANG = New Global.System.Data.DataColumn("RANG", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRANG)
            Me.columnCOMMENTAIRE = New Global.System.Data.DataColumn("COMMENTAIRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMMENTAIRE)
            Me.columnDELAIS = New Global.System.Data.DataColumn("DELAIS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDELAIS)
            Me.columnPRIXUNITV = New Global.System.Data.DataColumn("PRIXUNITV", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIXUNITV)
            Me.columnPRIXUNITA = New Global.System.Data.DataColumn("PRIXUNITA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIXUNITA)
            Me.columnMOQ = New Global.System.Data.DataColumn("MOQ", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMOQ)
            Me.columnAGENT = New Global.System.Data.DataColumn("AGENT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAGENT)
            Me.columnCERTIFICATION = New Global.System.Data.DataColumn("CERTIFICATION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCERTIFICATION)
            Me.columnDELAISA = New Global.System.Data.DataColumn("DELAISA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDELAISA)
            Me.columnMOQA = New Global.System.Data.DataColumn("MOQA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMOQA)
            Me.columnMOVA = New Global.System.Data.DataColumn("MOVA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMOVA)
            Me.columnMLVA = New Global.System.Data.DataColumn("MLVA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMLVA)
            Me.columnKIT = New Global.System.Data.DataColumn("KIT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKIT)
            Me.columnDROPSHIPMENT = New Global.System.Data.DataColumn("DROPSHIPMENT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDROPSHIPMENT)
            Me.columnSN = New Global.System.Data.DataColumn("SN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSN)
            Me.columnUSER = New Global.System.Data.DataColumn("USER", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSER)
            Me.columnDATE = New Global.System.Data.DataColumn("DATE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.columnDATE.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "DATEColumn")
            Me.columnDATE.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnDATE")
            Me.columnDATE.ExtendedProperties.Add("Generator_UserColumnName", "DATE")
            MyBase.Columns.Add(Me.columnDATE)
            Me.columnEXCHANGERATEDATE = New Global.System.Data.DataColumn("EXCHANGERATEDATE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEXCHANGERATEDATE)
            Me.columnIDCLIENT = New Global.System.Data.DataColumn("IDCLIENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCLIENT)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("VLGNCMDCLIENTKey1", New Global.System.Data.DataColumn() {Me.columnIDLGNCMDCLIENT}, true))
            Me.columnTYPEORIGINE.ReadOnly = true
            Me.columnLIENLGNPO.ReadOnly = true
            Me.columnCOND.MaxLength = 50
            Me.columnNOMTIERS.MaxLength = 50
            Me.columnTYPEINTERCHANGE.MaxLength = 255
            Me.columnPN.MaxLength = 50
            Me.columnTRIMPN.MaxLength = 50
            Me.columnALTPN.MaxLength = 50
            Me.columnUOMV.MaxLength = 50
            Me.columnDESCR.MaxLength = 50
            Me.columnQTEDELIVERED.ReadOnly = true
            Me.columnQTETORECEIVEINPO.ReadOnly = true
            Me.columnQTEBOOKEDTODELIVER.ReadOnly = true
            Me.columnORIGINE.ReadOnly = true
            Me.columnORIGINE.MaxLength = 103
            Me.columnNUMDOC.MaxLength = 50
            Me.columndevise.MaxLength = 50
            Me.columnIDLGNCMDCLIENT.AllowDBNull = false
            Me.columnIDLGNCMDCLIENT.Unique = true
            Me.columnCOMMENTAIRE.MaxLength = 50
            Me.columnCERTIFICATION.MaxLength = 50
            Me.columnSN.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewVLGNCMDCLIENTRow() As VLGNCMDCLIENTRow
            Return CType(Me.NewRow,VLGNCMDCLIENTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New VLGNCMDCLIENTRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(VLGNCMDCLIENTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent VLGNCMDCLIENTRowChanged(Me, New VLGNCMDCLIENTRowChangeEvent(CType(e.Row,VLGNCMDCLIENTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent VLGNCMDCLIENTRowChanging(Me, New VLGNCMDCLIENTRowChangeEvent(CType(e.Row,VLGNCMDCLIENTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent VLGNCMDCLIENTRowDeleted(Me, New VLGNCMDCLIENTRowChangeEvent(CType(e.Row,VLGNCMDCLIENTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent VLGNCMDCLIENTRowDeleting(Me, New VLGNCMDCLIENTRowChangeEvent(CType(e.Row,VLGNCMDCLIENTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveVLGNCMDCLIENTRow(ByVal row As VLGNCMDCLIENTRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dts_lgnCmdClient = New dts_lgnCmdClient()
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
            attribute2.FixedValue = "VLGNCMDCLIENTDataTable"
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
    Public Class VLGNCMDCLIENTRow
        Inherits Global.System.Data.DataRow
        
        Private tableVLGNCMDCLIENT As VLGNCMDCLIENTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableVLGNCMDCLIENT = CType(Me.Table,VLGNCMDCLIENTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TYPEORIGINE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.TYPEORIGINEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TYPEORIGINE' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.TYPEORIGINEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LIENLGNPO() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.LIENLGNPOColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LIENLGNPO' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.LIENLGNPOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COND() As String
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.CONDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COND' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.CONDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOMTIERS() As String
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.NOMTIERSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOMTIERS' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.NOMTIERSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TYPEINTERCHANGE() As String
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.TYPEINTERCHANGEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TYPEINTERCHANGE' dans la table 'VLGNCMDCLIENT' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.TYPEINTERCHANGEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDEVISCLIENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.IDDEVISCLIENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEVISCLIENT' dans la table 'VLGNCMDCLIENT' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.IDDEVISCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PN() As String
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.PNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PN' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.PNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TRIMPN() As String
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.TRIMPNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TRIMPN' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.TRIMPNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DANGEREUX() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.DANGEREUXColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DANGEREUX' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.DANGEREUXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ALTPN() As String
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.ALTPNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ALTPN' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.ALTPNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITCANBESPLIT() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.UNITCANBESPLITColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'UNITCANBESPLIT' dans la table 'VLGNCMDCLIENT' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.UNITCANBESPLITColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UOMV() As String
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.UOMVColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'UOMV' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.UOMVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCR() As String
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.DESCRColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DESCR' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.DESCRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTEQUOT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.QTEQUOTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTEQUOT' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.QTEQUOTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTEDELIVERED() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.QTEDELIVEREDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTEDELIVERED' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.QTEDELIVEREDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTETORECEIVEINPO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.QTETORECEIVEINPOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTETORECEIVEINPO' dans la table 'VLGNCMDCLIENT' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.QTETORECEIVEINPOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTEBOOKEDTODELIVER() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.QTEBOOKEDTODELIVERColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTEBOOKEDTODELIVER' dans la table 'VLGNCMDCLIENT' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.QTEBOOKEDTODELIVERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ORIGINE() As String
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.ORIGINEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ORIGINE' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.ORIGINEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMDOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.NUMDOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NUMDOC' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.NUMDOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property devise() As String
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.deviseColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'devise' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.deviseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDLGNCMDCLIENT() As Integer
            Get
                Return CType(Me(Me.tableVLGNCMDCLIENT.IDLGNCMDCLIENTColumn),Integer)
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.IDLGNCMDCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDREF() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.IDREFColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDREF' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.IDREFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDREFPARENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.IDREFPARENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDREFPARENT' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.IDREFPARENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCMDCLIENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.IDCMDCLIENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCMDCLIENT' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.IDCMDCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDLGNORIGINE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.IDLGNORIGINEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDLGNORIGINE' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.IDLGNORIGINEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCOND() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.IDCONDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCOND' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.IDCONDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDLGNDEVISCLIENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.IDLGNDEVISCLIENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDLGNDEVISCLIENT' dans la table 'VLGNCMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.IDLGNDEVISCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDINCOTERM() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.IDINCOTERMColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDINCOTERM' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.IDINCOTERMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDTIERSORIGINE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.IDTIERSORIGINEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDTIERSORIGINE' dans la table 'VLGNCMDCLIENT' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.IDTIERSORIGINEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDEVISEV() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.IDDEVISEVColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEVISEV' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.IDDEVISEVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDUOMV() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.IDUOMVColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDUOMV' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.IDUOMVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDUOMA() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.IDUOMAColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDUOMA' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.IDUOMAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDEVISEA() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.IDDEVISEAColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEVISEA' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.IDDEVISEAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDKITPARENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.IDKITPARENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDKITPARENT' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.IDKITPARENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDPRESTATION() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.IDPRESTATIONColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDPRESTATION' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.IDPRESTATIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDLGNE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.IDLGNEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDLGNE' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.IDLGNEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SELECTION() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.SELECTIONColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SELECTION' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.SELECTIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.QTEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTE' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.QTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BORNEMIN() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.BORNEMINColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'BORNEMIN' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.BORNEMINColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BORNEMAX() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.BORNEMAXColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'BORNEMAX' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.BORNEMAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIXREMISE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.PRIXREMISEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIXREMISE' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.PRIXREMISEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RANG() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.RANGColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'RANG' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.RANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMMENTAIRE() As String
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.COMMENTAIREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMMENTAIRE' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.COMMENTAIREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DELAIS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.DELAISColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DELAIS' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.DELAISColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIXUNITV() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.PRIXUNITVColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIXUNITV' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.PRIXUNITVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIXUNITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.PRIXUNITAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIXUNITA' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.PRIXUNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MOQ() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.MOQColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'MOQ' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.MOQColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AGENT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.AGENTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'AGENT' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.AGENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CERTIFICATION() As String
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.CERTIFICATIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CERTIFICATION' dans la table 'VLGNCMDCLIENT' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.CERTIFICATIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DELAISA() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.DELAISAColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DELAISA' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.DELAISAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MOQA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.MOQAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'MOQA' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.MOQAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MOVA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.MOVAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'MOVA' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.MOVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MLVA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.MLVAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'MLVA' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.MLVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property KIT() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.KITColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'KIT' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.KITColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DROPSHIPMENT() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.DROPSHIPMENTColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DROPSHIPMENT' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.DROPSHIPMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SN() As String
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.SNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SN' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.SNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property USER() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.USERColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'USER' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.USERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _DATE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.DATEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATE' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.DATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EXCHANGERATEDATE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.EXCHANGERATEDATEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'EXCHANGERATEDATE' dans la table 'VLGNCMDCLIENT' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.EXCHANGERATEDATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCLIENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableVLGNCMDCLIENT.IDCLIENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCLIENT' dans la table 'VLGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableVLGNCMDCLIENT.IDCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTYPEORIGINENull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.TYPEORIGINEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTYPEORIGINENull()
            Me(Me.tableVLGNCMDCLIENT.TYPEORIGINEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLIENLGNPONull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.LIENLGNPOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLIENLGNPONull()
            Me(Me.tableVLGNCMDCLIENT.LIENLGNPOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONDNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.CONDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONDNull()
            Me(Me.tableVLGNCMDCLIENT.CONDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMTIERSNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.NOMTIERSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMTIERSNull()
            Me(Me.tableVLGNCMDCLIENT.NOMTIERSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTYPEINTERCHANGENull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.TYPEINTERCHANGEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTYPEINTERCHANGENull()
            Me(Me.tableVLGNCMDCLIENT.TYPEINTERCHANGEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEVISCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.IDDEVISCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEVISCLIENTNull()
            Me(Me.tableVLGNCMDCLIENT.IDDEVISCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPNNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.PNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPNNull()
            Me(Me.tableVLGNCMDCLIENT.PNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTRIMPNNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.TRIMPNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTRIMPNNull()
            Me(Me.tableVLGNCMDCLIENT.TRIMPNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDANGEREUXNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.DANGEREUXColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDANGEREUXNull()
            Me(Me.tableVLGNCMDCLIENT.DANGEREUXColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsALTPNNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.ALTPNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetALTPNNull()
            Me(Me.tableVLGNCMDCLIENT.ALTPNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITCANBESPLITNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.UNITCANBESPLITColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITCANBESPLITNull()
            Me(Me.tableVLGNCMDCLIENT.UNITCANBESPLITColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUOMVNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.UOMVColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUOMVNull()
            Me(Me.tableVLGNCMDCLIENT.UOMVColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.DESCRColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRNull()
            Me(Me.tableVLGNCMDCLIENT.DESCRColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTEQUOTNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.QTEQUOTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTEQUOTNull()
            Me(Me.tableVLGNCMDCLIENT.QTEQUOTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTEDELIVEREDNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.QTEDELIVEREDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTEDELIVEREDNull()
            Me(Me.tableVLGNCMDCLIENT.QTEDELIVEREDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTETORECEIVEINPONull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.QTETORECEIVEINPOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTETORECEIVEINPONull()
            Me(Me.tableVLGNCMDCLIENT.QTETORECEIVEINPOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTEBOOKEDTODELIVERNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.QTEBOOKEDTODELIVERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTEBOOKEDTODELIVERNull()
            Me(Me.tableVLGNCMDCLIENT.QTEBOOKEDTODELIVERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsORIGINENull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.ORIGINEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetORIGINENull()
            Me(Me.tableVLGNCMDCLIENT.ORIGINEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.NUMDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMDOCNull()
            Me(Me.tableVLGNCMDCLIENT.NUMDOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdeviseNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.deviseColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdeviseNull()
            Me(Me.tableVLGNCMDCLIENT.deviseColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDREFNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.IDREFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDREFNull()
            Me(Me.tableVLGNCMDCLIENT.IDREFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDREFPARENTNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.IDREFPARENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDREFPARENTNull()
            Me(Me.tableVLGNCMDCLIENT.IDREFPARENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCMDCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.IDCMDCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCMDCLIENTNull()
            Me(Me.tableVLGNCMDCLIENT.IDCMDCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDLGNORIGINENull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.IDLGNORIGINEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDLGNORIGINENull()
            Me(Me.tableVLGNCMDCLIENT.IDLGNORIGINEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCONDNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.IDCONDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCONDNull()
            Me(Me.tableVLGNCMDCLIENT.IDCONDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDLGNDEVISCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.IDLGNDEVISCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDLGNDEVISCLIENTNull()
            Me(Me.tableVLGNCMDCLIENT.IDLGNDEVISCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDINCOTERMNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.IDINCOTERMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDINCOTERMNull()
            Me(Me.tableVLGNCMDCLIENT.IDINCOTERMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDTIERSORIGINENull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.IDTIERSORIGINEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDTIERSORIGINENull()
            Me(Me.tableVLGNCMDCLIENT.IDTIERSORIGINEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEVISEVNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.IDDEVISEVColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEVISEVNull()
            Me(Me.tableVLGNCMDCLIENT.IDDEVISEVColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDUOMVNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.IDUOMVColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDUOMVNull()
            Me(Me.tableVLGNCMDCLIENT.IDUOMVColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDUOMANull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.IDUOMAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDUOMANull()
            Me(Me.tableVLGNCMDCLIENT.IDUOMAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEVISEANull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.IDDEVISEAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEVISEANull()
            Me(Me.tableVLGNCMDCLIENT.IDDEVISEAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDKITPARENTNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.IDKITPARENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDKITPARENTNull()
            Me(Me.tableVLGNCMDCLIENT.IDKITPARENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDPRESTATIONNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.IDPRESTATIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDPRESTATIONNull()
            Me(Me.tableVLGNCMDCLIENT.IDPRESTATIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDLGNENull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.IDLGNEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDLGNENull()
            Me(Me.tableVLGNCMDCLIENT.IDLGNEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSELECTIONNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.SELECTIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSELECTIONNull()
            Me(Me.tableVLGNCMDCLIENT.SELECTIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTENull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.QTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTENull()
            Me(Me.tableVLGNCMDCLIENT.QTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBORNEMINNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.BORNEMINColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBORNEMINNull()
            Me(Me.tableVLGNCMDCLIENT.BORNEMINColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBORNEMAXNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.BORNEMAXColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBORNEMAXNull()
            Me(Me.tableVLGNCMDCLIENT.BORNEMAXColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIXREMISENull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.PRIXREMISEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIXREMISENull()
            Me(Me.tableVLGNCMDCLIENT.PRIXREMISEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRANGNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.RANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRANGNull()
            Me(Me.tableVLGNCMDCLIENT.RANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMMENTAIRENull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.COMMENTAIREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMMENTAIRENull()
            Me(Me.tableVLGNCMDCLIENT.COMMENTAIREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDELAISNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.DELAISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDELAISNull()
            Me(Me.tableVLGNCMDCLIENT.DELAISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIXUNITVNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.PRIXUNITVColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIXUNITVNull()
            Me(Me.tableVLGNCMDCLIENT.PRIXUNITVColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIXUNITANull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.PRIXUNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIXUNITANull()
            Me(Me.tableVLGNCMDCLIENT.PRIXUNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMOQNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.MOQColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMOQNull()
            Me(Me.tableVLGNCMDCLIENT.MOQColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAGENTNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.AGENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAGENTNull()
            Me(Me.tableVLGNCMDCLIENT.AGENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCERTIFICATIONNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.CERTIFICATIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCERTIFICATIONNull()
            Me(Me.tableVLGNCMDCLIENT.CERTIFICATIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDELAISANull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.DELAISAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDELAISANull()
            Me(Me.tableVLGNCMDCLIENT.DELAISAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMOQANull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.MOQAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMOQANull()
            Me(Me.tableVLGNCMDCLIENT.MOQAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMOVANull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.MOVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMOVANull()
            Me(Me.tableVLGNCMDCLIENT.MOVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMLVANull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.MLVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMLVANull()
            Me(Me.tableVLGNCMDCLIENT.MLVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsKITNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.KITColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetKITNull()
            Me(Me.tableVLGNCMDCLIENT.KITColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDROPSHIPMENTNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.DROPSHIPMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDROPSHIPMENTNull()
            Me(Me.tableVLGNCMDCLIENT.DROPSHIPMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSNNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.SNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSNNull()
            Me(Me.tableVLGNCMDCLIENT.SNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUSERNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.USERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUSERNull()
            Me(Me.tableVLGNCMDCLIENT.USERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_DATENull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.DATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_DATENull()
            Me(Me.tableVLGNCMDCLIENT.DATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEXCHANGERATEDATENull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.EXCHANGERATEDATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEXCHANGERATEDATENull()
            Me(Me.tableVLGNCMDCLIENT.EXCHANGERATEDATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableVLGNCMDCLIENT.IDCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCLIENTNull()
            Me(Me.tableVLGNCMDCLIENT.IDCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class VLGNCMDCLIENTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As VLGNCMDCLIENTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As VLGNCMDCLIENTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As VLGNCMDCLIENTRow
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
