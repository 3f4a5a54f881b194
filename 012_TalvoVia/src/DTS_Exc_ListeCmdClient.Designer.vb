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
 Global.System.Xml.Serialization.XmlRootAttribute("DTS_Exc_ListeCmdClient"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class DTS_Exc_ListeCmdClient
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_VEXC_LISTECMDCLIENT As TBL_VEXC_LISTECMDCLIENTDataTable
    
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
            If (Not (ds.Tables("TBL_VEXC_LISTECMDCLIENT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VEXC_LISTECMDCLIENTDataTable(ds.Tables("TBL_VEXC_LISTECMDCLIENT")))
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
    Public ReadOnly Property TBL_VEXC_LISTECMDCLIENT() As TBL_VEXC_LISTECMDCLIENTDataTable
        Get
            Return Me.tableTBL_VEXC_LISTECMDCLIENT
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
        Dim cln As DTS_Exc_ListeCmdClient = CType(MyBase.Clone,DTS_Exc_ListeCmdClient)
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
            If (Not (ds.Tables("TBL_VEXC_LISTECMDCLIENT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VEXC_LISTECMDCLIENTDataTable(ds.Tables("TBL_VEXC_LISTECMDCLIENT")))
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
        Me.tableTBL_VEXC_LISTECMDCLIENT = CType(MyBase.Tables("TBL_VEXC_LISTECMDCLIENT"),TBL_VEXC_LISTECMDCLIENTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_VEXC_LISTECMDCLIENT) Is Nothing) Then
                Me.tableTBL_VEXC_LISTECMDCLIENT.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DTS_Exc_ListeCmdClient"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_VEXC_LISTECMDCLIENT = New TBL_VEXC_LISTECMDCLIENTDataTable()
        MyBase.Tables.Add(Me.tableTBL_VEXC_LISTECMDCLIENT)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_VEXC_LISTECMDCLIENT() As Boolean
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
        Dim ds As DTS_Exc_ListeCmdClient = New DTS_Exc_ListeCmdClient()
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
    
    Public Delegate Sub TBL_VEXC_LISTECMDCLIENTRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_VEXC_LISTECMDCLIENTRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class TBL_VEXC_LISTECMDCLIENTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnIDCMDCLIENT As Global.System.Data.DataColumn
        
        Private columnNUMDOC As Global.System.Data.DataColumn
        
        Private columnIDSTATUT As Global.System.Data.DataColumn
        
        Private columnIDEXCTYPE As Global.System.Data.DataColumn
        
        Private columnNBLATE As Global.System.Data.DataColumn
        
        Private columnISCOST As Global.System.Data.DataColumn
        
        Private columnCODECLIENT As Global.System.Data.DataColumn
        
        Private columnNOMCLIENT As Global.System.Data.DataColumn
        
        Private columnORIGIN As Global.System.Data.DataColumn
        
        Private columnREFCUSTOMER As Global.System.Data.DataColumn
        
        Private columnOPERATEUR As Global.System.Data.DataColumn
        
        Private columnSTATUT As Global.System.Data.DataColumn
        
        Private columnCRITICITE As Global.System.Data.DataColumn
        
        Private columnBANETTE As Global.System.Data.DataColumn
        
        Private columnDATECMD As Global.System.Data.DataColumn
        
        Private columnidtiers_four As Global.System.Data.DataColumn
        
        Private columnIDTIERS_CUSTOMER As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_VEXC_LISTECMDCLIENT"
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
        Public ReadOnly Property IDCMDCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCMDCLIENT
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
        Public ReadOnly Property IDEXCTYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDEXCTYPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NBLATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNBLATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ISCOSTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnISCOST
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
        Public ReadOnly Property ORIGINColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnORIGIN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REFCUSTOMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREFCUSTOMER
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
        Public ReadOnly Property BANETTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBANETTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATECMDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATECMD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idtiers_fourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidtiers_four
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDTIERS_CUSTOMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDTIERS_CUSTOMER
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_VEXC_LISTECMDCLIENTRow
            Get
                Return CType(Me.Rows(index),TBL_VEXC_LISTECMDCLIENTRow)
            End Get
        End Property
        
        Public Event TBL_VEXC_LISTECMDCLIENTRowChanging As TBL_VEXC_LISTECMDCLIENTRowChangeEventHandler
        
        Public Event TBL_VEXC_LISTECMDCLIENTRowChanged As TBL_VEXC_LISTECMDCLIENTRowChangeEventHandler
        
        Public Event TBL_VEXC_LISTECMDCLIENTRowDeleting As TBL_VEXC_LISTECMDCLIENTRowChangeEventHandler
        
        Public Event TBL_VEXC_LISTECMDCLIENTRowDeleted As TBL_VEXC_LISTECMDCLIENTRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_VEXC_LISTECMDCLIENTRow(ByVal row As TBL_VEXC_LISTECMDCLIENTRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_VEXC_LISTECMDCLIENTRow(ByVal IDCMDCLIENT As Integer, ByVal NUMDOC As String, ByVal IDSTATUT As Integer, ByVal IDEXCTYPE As Integer, ByVal NBLATE As Integer, ByVal ISCOST As Integer, ByVal CODECLIENT As String, ByVal NOMCLIENT As String, ByVal ORIGIN As String, ByVal REFCUSTOMER As String, ByVal OPERATEUR As String, ByVal STATUT As Integer, ByVal CRITICITE As String, ByVal BANETTE As String, ByVal DATECMD As Date, ByVal idtiers_four As Integer, ByVal IDTIERS_CUSTOMER As Integer) As TBL_VEXC_LISTECMDCLIENTRow
            Dim rowTBL_VEXC_LISTECMDCLIENTRow As TBL_VEXC_LISTECMDCLIENTRow = CType(Me.NewRow,TBL_VEXC_LISTECMDCLIENTRow)
            Dim columnValuesArray() As Object = New Object() {IDCMDCLIENT, NUMDOC, IDSTATUT, IDEXCTYPE, NBLATE, ISCOST, CODECLIENT, NOMCLIENT, ORIGIN, REFCUSTOMER, OPERATEUR, STATUT, CRITICITE, BANETTE, DATECMD, idtiers_four, IDTIERS_CUSTOMER}
            rowTBL_VEXC_LISTECMDCLIENTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_VEXC_LISTECMDCLIENTRow)
            Return rowTBL_VEXC_LISTECMDCLIENTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_VEXC_LISTECMDCLIENTDataTable = CType(MyBase.Clone,TBL_VEXC_LISTECMDCLIENTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_VEXC_LISTECMDCLIENTDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIDCMDCLIENT = MyBase.Columns("IDCMDCLIENT")
            Me.columnNUMDOC = MyBase.Columns("NUMDOC")
            Me.columnIDSTATUT = MyBase.Columns("IDSTATUT")
            Me.columnIDEXCTYPE = MyBase.Columns("IDEXCTYPE")
            Me.columnNBLATE = MyBase.Columns("NBLATE")
            Me.columnISCOST = MyBase.Columns("ISCOST")
            Me.columnCODECLIENT = MyBase.Columns("CODECLIENT")
            Me.columnNOMCLIENT = MyBase.Columns("NOMCLIENT")
            Me.columnORIGIN = MyBase.Columns("ORIGIN")
            Me.columnREFCUSTOMER = MyBase.Columns("REFCUSTOMER")
            Me.columnOPERATEUR = MyBase.Columns("OPERATEUR")
            Me.columnSTATUT = MyBase.Columns("STATUT")
            Me.columnCRITICITE = MyBase.Columns("CRITICITE")
            Me.columnBANETTE = MyBase.Columns("BANETTE")
            Me.columnDATECMD = MyBase.Columns("DATECMD")
            Me.columnidtiers_four = MyBase.Columns("idtiers_four")
            Me.columnIDTIERS_CUSTOMER = MyBase.Columns("IDTIERS_CUSTOMER")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIDCMDCLIENT = New Global.System.Data.DataColumn("IDCMDCLIENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCMDCLIENT)
            Me.columnNUMDOC = New Global.System.Data.DataColumn("NUMDOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMDOC)
            Me.columnIDSTATUT = New Global.System.Data.DataColumn("IDSTATUT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDSTATUT)
            Me.columnIDEXCTYPE = New Global.System.Data.DataColumn("IDEXCTYPE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDEXCTYPE)
            Me.columnNBLATE = New Global.System.Data.DataColumn("NBLATE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNBLATE)
            Me.columnISCOST = New Global.System.Data.DataColumn("ISCOST", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnISCOST)
            Me.columnCODECLIENT = New Global.System.Data.DataColumn("CODECLIENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODECLIENT)
            Me.columnNOMCLIENT = New Global.System.Data.DataColumn("NOMCLIENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMCLIENT)
            Me.columnORIGIN = New Global.System.Data.DataColumn("ORIGIN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORIGIN)
            Me.columnREFCUSTOMER = New Global.System.Data.DataColumn("REFCUSTOMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREFCUSTOMER)
            Me.columnOPERATEUR = New Global.System.Data.DataColumn("OPERATEUR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOPERATEUR)
            Me.columnSTATUT = New Global.System.Data.DataColumn("STATUT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTATUT)
            Me.columnCRITICITE = New Global.System.Data.DataColumn("CRITICITE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCRITICITE)
            Me.columnBANETTE = New Global.System.Data.DataColumn("BANETTE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBANETTE)
            Me.columnDATECMD = New Global.System.Data.DataColumn("DATECMD", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATECMD)
            Me.columnidtiers_four = New Global.System.Data.DataColumn("idtiers_four", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidtiers_four)
            Me.columnIDTIERS_CUSTOMER = New Global.System.Data.DataColumn("IDTIERS_CUSTOMER", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDTIERS_CUSTOMER)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_VEXC_LISTECMDCLIENTRow() As TBL_VEXC_LISTECMDCLIENTRow
            Return CType(Me.NewRow,TBL_VEXC_LISTECMDCLIENTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_VEXC_LISTECMDCLIENTRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_VEXC_LISTECMDCLIENTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_VEXC_LISTECMDCLIENTRowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_VEXC_LISTECMDCLIENTRowChanged(Me, New TBL_VEXC_LISTECMDCLIENTRowChangeEvent(CType(e.Row,TBL_VEXC_LISTECMDCLIENTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_VEXC_LISTECMDCLIENTRowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_VEXC_LISTECMDCLIENTRowChanging(Me, New TBL_VEXC_LISTECMDCLIENTRowChangeEvent(CType(e.Row,TBL_VEXC_LISTECMDCLIENTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_VEXC_LISTECMDCLIENTRowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_VEXC_LISTECMDCLIENTRowDeleted(Me, New TBL_VEXC_LISTECMDCLIENTRowChangeEvent(CType(e.Row,TBL_VEXC_LISTECMDCLIENTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_VEXC_LISTECMDCLIENTRowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_VEXC_LISTECMDCLIENTRowDeleting(Me, New TBL_VEXC_LISTECMDCLIENTRowChangeEvent(CType(e.Row,TBL_VEXC_LISTECMDCLIENTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_VEXC_LISTECMDCLIENTRow(ByVal row As TBL_VEXC_LISTECMDCLIENTRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_Exc_ListeCmdClient = New DTS_Exc_ListeCmdClient()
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
            attribute2.FixedValue = "TBL_VEXC_LISTECMDCLIENTDataTable"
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
    Public Class TBL_VEXC_LISTECMDCLIENTRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_VEXC_LISTECMDCLIENT As TBL_VEXC_LISTECMDCLIENTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_VEXC_LISTECMDCLIENT = CType(Me.Table,TBL_VEXC_LISTECMDCLIENTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCMDCLIENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDCLIENT.IDCMDCLIENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCMDCLIENT' dans la table 'TBL_VEXC_LISTECMDCLI"& _ 
                            "ENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDCLIENT.IDCMDCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMDOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDCLIENT.NUMDOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NUMDOC' dans la table 'TBL_VEXC_LISTECMDCLIENT' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDCLIENT.NUMDOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDSTATUT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDCLIENT.IDSTATUTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSTATUT' dans la table 'TBL_VEXC_LISTECMDCLIENT'"& _ 
                            " est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDCLIENT.IDSTATUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDEXCTYPE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDCLIENT.IDEXCTYPEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDEXCTYPE' dans la table 'TBL_VEXC_LISTECMDCLIENT'"& _ 
                            " est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDCLIENT.IDEXCTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NBLATE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDCLIENT.NBLATEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NBLATE' dans la table 'TBL_VEXC_LISTECMDCLIENT' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDCLIENT.NBLATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ISCOST() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDCLIENT.ISCOSTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ISCOST' dans la table 'TBL_VEXC_LISTECMDCLIENT' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDCLIENT.ISCOSTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODECLIENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDCLIENT.CODECLIENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CODECLIENT' dans la table 'TBL_VEXC_LISTECMDCLIEN"& _ 
                            "T' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDCLIENT.CODECLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOMCLIENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDCLIENT.NOMCLIENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOMCLIENT' dans la table 'TBL_VEXC_LISTECMDCLIENT"& _ 
                            "' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDCLIENT.NOMCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ORIGIN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDCLIENT.ORIGINColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ORIGIN' dans la table 'TBL_VEXC_LISTECMDCLIENT' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDCLIENT.ORIGINColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REFCUSTOMER() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDCLIENT.REFCUSTOMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REFCUSTOMER' dans la table 'TBL_VEXC_LISTECMDCLIE"& _ 
                            "NT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDCLIENT.REFCUSTOMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OPERATEUR() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDCLIENT.OPERATEURColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'OPERATEUR' dans la table 'TBL_VEXC_LISTECMDCLIENT"& _ 
                            "' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDCLIENT.OPERATEURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property STATUT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDCLIENT.STATUTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'STATUT' dans la table 'TBL_VEXC_LISTECMDCLIENT' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDCLIENT.STATUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CRITICITE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDCLIENT.CRITICITEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CRITICITE' dans la table 'TBL_VEXC_LISTECMDCLIENT"& _ 
                            "' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDCLIENT.CRITICITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BANETTE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDCLIENT.BANETTEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'BANETTE' dans la table 'TBL_VEXC_LISTECMDCLIENT' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDCLIENT.BANETTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATECMD() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDCLIENT.DATECMDColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATECMD' dans la table 'TBL_VEXC_LISTECMDCLIENT' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDCLIENT.DATECMDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idtiers_four() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDCLIENT.idtiers_fourColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idtiers_four' dans la table 'TBL_VEXC_LISTECMDCL"& _ 
                            "IENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDCLIENT.idtiers_fourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDTIERS_CUSTOMER() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXC_LISTECMDCLIENT.IDTIERS_CUSTOMERColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDTIERS_CUSTOMER' dans la table 'TBL_VEXC_LISTECMD"& _ 
                            "CLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXC_LISTECMDCLIENT.IDTIERS_CUSTOMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCMDCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDCLIENT.IDCMDCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCMDCLIENTNull()
            Me(Me.tableTBL_VEXC_LISTECMDCLIENT.IDCMDCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDCLIENT.NUMDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMDOCNull()
            Me(Me.tableTBL_VEXC_LISTECMDCLIENT.NUMDOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDSTATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDCLIENT.IDSTATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDSTATUTNull()
            Me(Me.tableTBL_VEXC_LISTECMDCLIENT.IDSTATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDEXCTYPENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDCLIENT.IDEXCTYPEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDEXCTYPENull()
            Me(Me.tableTBL_VEXC_LISTECMDCLIENT.IDEXCTYPEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNBLATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDCLIENT.NBLATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNBLATENull()
            Me(Me.tableTBL_VEXC_LISTECMDCLIENT.NBLATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsISCOSTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDCLIENT.ISCOSTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetISCOSTNull()
            Me(Me.tableTBL_VEXC_LISTECMDCLIENT.ISCOSTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODECLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDCLIENT.CODECLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODECLIENTNull()
            Me(Me.tableTBL_VEXC_LISTECMDCLIENT.CODECLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDCLIENT.NOMCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMCLIENTNull()
            Me(Me.tableTBL_VEXC_LISTECMDCLIENT.NOMCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsORIGINNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDCLIENT.ORIGINColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetORIGINNull()
            Me(Me.tableTBL_VEXC_LISTECMDCLIENT.ORIGINColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREFCUSTOMERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDCLIENT.REFCUSTOMERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREFCUSTOMERNull()
            Me(Me.tableTBL_VEXC_LISTECMDCLIENT.REFCUSTOMERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOPERATEURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDCLIENT.OPERATEURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOPERATEURNull()
            Me(Me.tableTBL_VEXC_LISTECMDCLIENT.OPERATEURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSTATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDCLIENT.STATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSTATUTNull()
            Me(Me.tableTBL_VEXC_LISTECMDCLIENT.STATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCRITICITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDCLIENT.CRITICITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCRITICITENull()
            Me(Me.tableTBL_VEXC_LISTECMDCLIENT.CRITICITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBANETTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDCLIENT.BANETTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBANETTENull()
            Me(Me.tableTBL_VEXC_LISTECMDCLIENT.BANETTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATECMDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDCLIENT.DATECMDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATECMDNull()
            Me(Me.tableTBL_VEXC_LISTECMDCLIENT.DATECMDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isidtiers_fourNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDCLIENT.idtiers_fourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setidtiers_fourNull()
            Me(Me.tableTBL_VEXC_LISTECMDCLIENT.idtiers_fourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDTIERS_CUSTOMERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXC_LISTECMDCLIENT.IDTIERS_CUSTOMERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDTIERS_CUSTOMERNull()
            Me(Me.tableTBL_VEXC_LISTECMDCLIENT.IDTIERS_CUSTOMERColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_VEXC_LISTECMDCLIENTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_VEXC_LISTECMDCLIENTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_VEXC_LISTECMDCLIENTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_VEXC_LISTECMDCLIENTRow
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
