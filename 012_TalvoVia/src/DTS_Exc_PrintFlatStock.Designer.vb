'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DTS_Exc_PrintFlatStock"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class DTS_Exc_PrintFlatStock
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_VCOORD_OUTLET_FOR_PRINT As TBL_VCOORD_OUTLET_FOR_PRINTDataTable
    
    Private tableTBL_EXC_CMDCLIENT As TBL_EXC_CMDCLIENTDataTable
    
    Private tableTBL_EXC_LGNCMDCLIENT As TBL_EXC_LGNCMDCLIENTDataTable
    
    Private tableTBL_InfoLivraison As TBL_InfoLivraisonDataTable
    
    Private tableTBL As TBLDataTable
    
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
            If (Not (ds.Tables("TBL_VCOORD_OUTLET_FOR_PRINT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VCOORD_OUTLET_FOR_PRINTDataTable(ds.Tables("TBL_VCOORD_OUTLET_FOR_PRINT")))
            End If
            If (Not (ds.Tables("TBL_EXC_CMDCLIENT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_EXC_CMDCLIENTDataTable(ds.Tables("TBL_EXC_CMDCLIENT")))
            End If
            If (Not (ds.Tables("TBL_EXC_LGNCMDCLIENT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_EXC_LGNCMDCLIENTDataTable(ds.Tables("TBL_EXC_LGNCMDCLIENT")))
            End If
            If (Not (ds.Tables("TBL_InfoLivraison")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_InfoLivraisonDataTable(ds.Tables("TBL_InfoLivraison")))
            End If
            If (Not (ds.Tables("TBL")) Is Nothing) Then
                MyBase.Tables.Add(New TBLDataTable(ds.Tables("TBL")))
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
    Public ReadOnly Property TBL_VCOORD_OUTLET_FOR_PRINT() As TBL_VCOORD_OUTLET_FOR_PRINTDataTable
        Get
            Return Me.tableTBL_VCOORD_OUTLET_FOR_PRINT
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_EXC_CMDCLIENT() As TBL_EXC_CMDCLIENTDataTable
        Get
            Return Me.tableTBL_EXC_CMDCLIENT
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_EXC_LGNCMDCLIENT() As TBL_EXC_LGNCMDCLIENTDataTable
        Get
            Return Me.tableTBL_EXC_LGNCMDCLIENT
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_InfoLivraison() As TBL_InfoLivraisonDataTable
        Get
            Return Me.tableTBL_InfoLivraison
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL() As TBLDataTable
        Get
            Return Me.tableTBL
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
        Dim cln As DTS_Exc_PrintFlatStock = CType(MyBase.Clone,DTS_Exc_PrintFlatStock)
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
            If (Not (ds.Tables("TBL_VCOORD_OUTLET_FOR_PRINT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VCOORD_OUTLET_FOR_PRINTDataTable(ds.Tables("TBL_VCOORD_OUTLET_FOR_PRINT")))
            End If
            If (Not (ds.Tables("TBL_EXC_CMDCLIENT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_EXC_CMDCLIENTDataTable(ds.Tables("TBL_EXC_CMDCLIENT")))
            End If
            If (Not (ds.Tables("TBL_EXC_LGNCMDCLIENT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_EXC_LGNCMDCLIENTDataTable(ds.Tables("TBL_EXC_LGNCMDCLIENT")))
            End If
            If (Not (ds.Tables("TBL_InfoLivraison")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_InfoLivraisonDataTable(ds.Tables("TBL_InfoLivraison")))
            End If
            If (Not (ds.Tables("TBL")) Is Nothing) Then
                MyBase.Tables.Add(New TBLDataTable(ds.Tables("TBL")))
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
        Me.tableTBL_VCOORD_OUTLET_FOR_PRINT = CType(MyBase.Tables("TBL_VCOORD_OUTLET_FOR_PRINT"),TBL_VCOORD_OUTLET_FOR_PRINTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_VCOORD_OUTLET_FOR_PRINT) Is Nothing) Then
                Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.InitVars
            End If
        End If
        Me.tableTBL_EXC_CMDCLIENT = CType(MyBase.Tables("TBL_EXC_CMDCLIENT"),TBL_EXC_CMDCLIENTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_EXC_CMDCLIENT) Is Nothing) Then
                Me.tableTBL_EXC_CMDCLIENT.InitVars
            End If
        End If
        Me.tableTBL_EXC_LGNCMDCLIENT = CType(MyBase.Tables("TBL_EXC_LGNCMDCLIENT"),TBL_EXC_LGNCMDCLIENTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_EXC_LGNCMDCLIENT) Is Nothing) Then
                Me.tableTBL_EXC_LGNCMDCLIENT.InitVars
            End If
        End If
        Me.tableTBL_InfoLivraison = CType(MyBase.Tables("TBL_InfoLivraison"),TBL_InfoLivraisonDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_InfoLivraison) Is Nothing) Then
                Me.tableTBL_InfoLivraison.InitVars
            End If
        End If
        Me.tableTBL = CType(MyBase.Tables("TBL"),TBLDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL) Is Nothing) Then
                Me.tableTBL.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DTS_Exc_PrintFlatStock"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DTS_Exc_PrintFlatStock.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_VCOORD_OUTLET_FOR_PRINT = New TBL_VCOORD_OUTLET_FOR_PRINTDataTable()
        MyBase.Tables.Add(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT)
        Me.tableTBL_EXC_CMDCLIENT = New TBL_EXC_CMDCLIENTDataTable()
        MyBase.Tables.Add(Me.tableTBL_EXC_CMDCLIENT)
        Me.tableTBL_EXC_LGNCMDCLIENT = New TBL_EXC_LGNCMDCLIENTDataTable()
        MyBase.Tables.Add(Me.tableTBL_EXC_LGNCMDCLIENT)
        Me.tableTBL_InfoLivraison = New TBL_InfoLivraisonDataTable()
        MyBase.Tables.Add(Me.tableTBL_InfoLivraison)
        Me.tableTBL = New TBLDataTable()
        MyBase.Tables.Add(Me.tableTBL)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_VCOORD_OUTLET_FOR_PRINT() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_EXC_CMDCLIENT() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_EXC_LGNCMDCLIENT() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_InfoLivraison() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL() As Boolean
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
        Dim ds As DTS_Exc_PrintFlatStock = New DTS_Exc_PrintFlatStock()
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
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TBL_VCOORD_OUTLET_FOR_PRINTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columncode As Global.System.Data.DataColumn
        
        Private columnnom As Global.System.Data.DataColumn
        
        Private columnVAT As Global.System.Data.DataColumn
        
        Private columnREG As Global.System.Data.DataColumn
        
        Private columnadresse1 As Global.System.Data.DataColumn
        
        Private columnSIRET As Global.System.Data.DataColumn
        
        Private columnAPE As Global.System.Data.DataColumn
        
        Private columnadresse2 As Global.System.Data.DataColumn
        
        Private columnadresse3 As Global.System.Data.DataColumn
        
        Private columnzc As Global.System.Data.DataColumn
        
        Private columnville As Global.System.Data.DataColumn
        
        Private columnetat As Global.System.Data.DataColumn
        
        Private columnpays As Global.System.Data.DataColumn
        
        Private columntel As Global.System.Data.DataColumn
        
        Private columnfax As Global.System.Data.DataColumn
        
        Private columnmail As Global.System.Data.DataColumn
        
        Private columnsiteweb As Global.System.Data.DataColumn
        
        Private columnCAPITAL As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_VCOORD_OUTLET_FOR_PRINT"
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
        Public ReadOnly Property codeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VATColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVAT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREG
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property adresse1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnadresse1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SIRETColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSIRET
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property APEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property adresse2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnadresse2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property adresse3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnadresse3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property zcColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnzc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property villeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnville
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property etatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnetat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property paysColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpays
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property telColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property faxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property mailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sitewebColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsiteweb
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CAPITALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCAPITAL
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_VCOORD_OUTLET_FOR_PRINTRow
            Get
                Return CType(Me.Rows(index),TBL_VCOORD_OUTLET_FOR_PRINTRow)
            End Get
        End Property
        
        Public Event TBL_VCOORD_OUTLET_FOR_PRINTRowChanging As TBL_VCOORD_OUTLET_FOR_PRINTRowChangeEventHandler
        
        Public Event TBL_VCOORD_OUTLET_FOR_PRINTRowChanged As TBL_VCOORD_OUTLET_FOR_PRINTRowChangeEventHandler
        
        Public Event TBL_VCOORD_OUTLET_FOR_PRINTRowDeleting As TBL_VCOORD_OUTLET_FOR_PRINTRowChangeEventHandler
        
        Public Event TBL_VCOORD_OUTLET_FOR_PRINTRowDeleted As TBL_VCOORD_OUTLET_FOR_PRINTRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_VCOORD_OUTLET_FOR_PRINTRow(ByVal row As TBL_VCOORD_OUTLET_FOR_PRINTRow)
            Me.Rows.Add(row)
        End Sub
        
    End Class
    
End Class
