'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dts_lgnPackingList"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dts_lgnPackingList
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_VLGNEXPCLIENT_PKG As TBL_VLGNEXPCLIENT_PKGDataTable
    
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
            If (Not (ds.Tables("TBL_VLGNEXPCLIENT_PKG")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VLGNEXPCLIENT_PKGDataTable(ds.Tables("TBL_VLGNEXPCLIENT_PKG")))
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
    Public ReadOnly Property TBL_VLGNEXPCLIENT_PKG() As TBL_VLGNEXPCLIENT_PKGDataTable
        Get
            Return Me.tableTBL_VLGNEXPCLIENT_PKG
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
        Dim cln As dts_lgnPackingList = CType(MyBase.Clone,dts_lgnPackingList)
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
            If (Not (ds.Tables("TBL_VLGNEXPCLIENT_PKG")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VLGNEXPCLIENT_PKGDataTable(ds.Tables("TBL_VLGNEXPCLIENT_PKG")))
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
        Me.tableTBL_VLGNEXPCLIENT_PKG = CType(MyBase.Tables("TBL_VLGNEXPCLIENT_PKG"),TBL_VLGNEXPCLIENT_PKGDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_VLGNEXPCLIENT_PKG) Is Nothing) Then
                Me.tableTBL_VLGNEXPCLIENT_PKG.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dts_lgnPackingList"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_VLGNEXPCLIENT_PKG = New TBL_VLGNEXPCLIENT_PKGDataTable()
        MyBase.Tables.Add(Me.tableTBL_VLGNEXPCLIENT_PKG)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_VLGNEXPCLIENT_PKG() As Boolean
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
        Dim ds As dts_lgnPackingList = New dts_lgnPackingList()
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
    
    Public Delegate Sub TBL_VLGNEXPCLIENT_PKGRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_VLGNEXPCLIENT_PKGRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TBL_VLGNEXPCLIENT_PKGDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_VLGNEXPCLIENT_PKGRow)
        
        Private columnIDLGNEXPCLIENT As Global.System.Data.DataColumn
        
        Private columnIDEXP As Global.System.Data.DataColumn
        
        Private columnNUMEROPACKAGE As Global.System.Data.DataColumn
        
        Private columnINVOICE_NUMBER As Global.System.Data.DataColumn
        
        Private columnPN As Global.System.Data.DataColumn
        
        Private columnDESCRIPTION As Global.System.Data.DataColumn
        
        Private columnItem As Global.System.Data.DataColumn
        
        Private columnQTE As Global.System.Data.DataColumn
        
        Private columnUOM As Global.System.Data.DataColumn
        
        Private columnPOIDSNET As Global.System.Data.DataColumn
        
        Private columnPOIDSNETTOTAL As Global.System.Data.DataColumn
        
        Private columnMANUFACTURER As Global.System.Data.DataColumn
        
        Private columnPAYS_ORIGIN As Global.System.Data.DataColumn
        
        Private columnPAYS_MANUFACTURER As Global.System.Data.DataColumn
        
        Private columnQTE_ORDERED As Global.System.Data.DataColumn
        
        Private columnUOM_ORDERED As Global.System.Data.DataColumn
        
        Private columnBACKORDER As Global.System.Data.DataColumn
        
        Private columnEXPIRYDATE As Global.System.Data.DataColumn
        
        Private columnREFCLIENT As Global.System.Data.DataColumn
        
        Private columnPkgItem As Global.System.Data.DataColumn
        
        Private columnDN_NUMDOC As Global.System.Data.DataColumn
        
        Private columnSNBN As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_VLGNEXPCLIENT_PKG"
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
        Public ReadOnly Property IDLGNEXPCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDLGNEXPCLIENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDEXPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDEXP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUMEROPACKAGEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMEROPACKAGE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property INVOICE_NUMBERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnINVOICE_NUMBER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESCRIPTIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPTION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ItemColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnItem
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property POIDSNETColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPOIDSNET
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property POIDSNETTOTALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPOIDSNETTOTAL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MANUFACTURERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMANUFACTURER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PAYS_ORIGINColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPAYS_ORIGIN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PAYS_MANUFACTURERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPAYS_MANUFACTURER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTE_ORDEREDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTE_ORDERED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UOM_ORDEREDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUOM_ORDERED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BACKORDERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBACKORDER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EXPIRYDATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEXPIRYDATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REFCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREFCLIENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PkgItemColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPkgItem
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DN_NUMDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDN_NUMDOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SNBNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSNBN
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_VLGNEXPCLIENT_PKGRow
            Get
                Return CType(Me.Rows(index),TBL_VLGNEXPCLIENT_PKGRow)
            End Get
        End Property
        
        Public Event TBL_VLGNEXPCLIENT_PKGRowChanging As TBL_VLGNEXPCLIENT_PKGRowChangeEventHandler
        
        Public Event TBL_VLGNEXPCLIENT_PKGRowChanged As TBL_VLGNEXPCLIENT_PKGRowChangeEventHandler
        
        Public Event TBL_VLGNEXPCLIENT_PKGRowDeleting As TBL_VLGNEXPCLIENT_PKGRowChangeEventHandler
        
        Public Event TBL_VLGNEXPCLIENT_PKGRowDeleted As TBL_VLGNEXPCLIENT_PKGRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_VLGNEXPCLIENT_PKGRow(ByVal row As TBL_VLGNEXPCLIENT_PKGRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_VLGNEXPCLIENT_PKGRow( _
                    ByVal IDLGNEXPCLIENT As Integer,  _
                    ByVal IDEXP As Integer,  _
                    ByVal NUMEROPACKAGE As Integer,  _
                    ByVal INVOICE_NUMBER As String,  _
                    ByVal PN As String,  _
                    ByVal DESCRIPTION As String,  _
                    ByVal Item As String,  _
                    ByVal QTE As Decimal,  _
                    ByVal UOM As String,  _
                    ByVal POIDSNET As Decimal,  _
                    ByVal POIDSNETTOTAL As Decimal,  _
                    ByVal MANUFACTURER As String,  _
                    ByVal PAYS_ORIGIN As String,  _
                    ByVal PAYS_MANUFACTURER As String,  _
                    ByVal QTE_ORDERED As Decimal,  _
                    ByVal UOM_ORDERED As String,  _
                    ByVal BACKORDER As Integer,  _
                    ByVal EXPIRYDATE As Date,  _
                    ByVal REFCLIENT As String,  _
                    ByVal PkgItem As Integer,  _
                    ByVal DN_NUMDOC As String,  _
                    ByVal SNBN As String) As TBL_VLGNEXPCLIENT_PKGRow
            Dim rowTBL_VLGNEXPCLIENT_PKGRow As TBL_VLGNEXPCLIENT_PKGRow = CType(Me.NewRow,TBL_VLGNEXPCLIENT_PKGRow)
            Dim columnValuesArray() As Object = New Object() {IDLGNEXPCLIENT, IDEXP, NUMEROPACKAGE, INVOICE_NUMBER, PN, DESCRIPTION, Item, QTE, UOM, POIDSNET, POIDSNETTOTAL, MANUFACTURER, PAYS_ORIGIN, PAYS_MANUFACTURER, QTE_ORDERED, UOM_ORDERED, BACKORDER, EXPIRYDATE, REFCLIENT, PkgItem, DN_NUMDOC, SNBN}
            rowTBL_VLGNEXPCLIENT_PKGRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_VLGNEXPCLIENT_PKGRow)
            Return rowTBL_VLGNEXPCLIENT_PKGRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_VLGNEXPCLIENT_PKGDataTable = CType(MyBase.Clone,TBL_VLGNEXPCLIENT_PKGDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_VLGNEXPCLIENT_PKGDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIDLGNEXPCLIENT = MyBase.Columns("IDLGNEXPCLIENT")
            Me.columnIDEXP = MyBase.Columns("IDEXP")
            Me.columnNUMEROPACKAGE = MyBase.Columns("NUMEROPACKAGE")
            Me.columnINVOICE_NUMBER = MyBase.Columns("INVOICE_NUMBER")
            Me.columnPN = MyBase.Columns("PN")
            Me.columnDESCRIPTION = MyBase.Columns("DESCRIPTION")
            Me.columnItem = MyBase.Columns("Item")
            Me.columnQTE = MyBase.Columns("QTE")
            Me.columnUOM = MyBase.Columns("UOM")
            Me.columnPOIDSNET = MyBase.Columns("POIDSNET")
            Me.columnPOIDSNETTOTAL = MyBase.Columns("POIDSNETTOTAL")
            Me.columnMANUFACTURER = MyBase.Columns("MANUFACTURER")
            Me.columnPAYS_ORIGIN = MyBase.Columns("PAYS_ORIGIN")
            Me.columnPAYS_MANUFACTURER = MyBase.Columns("PAYS_MANUFACTURER")
            Me.columnQTE_ORDERED = MyBase.Columns("QTE_ORDERED")
            Me.columnUOM_ORDERED = MyBase.Columns("UOM_ORDERED")
            Me.columnBACKORDER = MyBase.Columns("BACKORDER")
            Me.columnEXPIRYDATE = MyBase.Columns("EXPIRYDATE")
            Me.columnREFCLIENT = MyBase.Columns("REFCLIENT")
            Me.columnPkgItem = MyBase.Columns("PkgItem")
            Me.columnDN_NUMDOC = MyBase.Columns("DN_NUMDOC")
            Me.columnSNBN = MyBase.Columns("SNBN")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIDLGNEXPCLIENT = New Global.System.Data.DataColumn("IDLGNEXPCLIENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDLGNEXPCLIENT)
            Me.columnIDEXP = New Global.System.Data.DataColumn("IDEXP", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDEXP)
            Me.columnNUMEROPACKAGE = New Global.System.Data.DataColumn("NUMEROPACKAGE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMEROPACKAGE)
            Me.columnINVOICE_NUMBER = New Global.System.Data.DataColumn("INVOICE_NUMBER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINVOICE_NUMBER)
            Me.columnPN = New Global.System.Data.DataColumn("PN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPN)
            Me.columnDESCRIPTION = New Global.System.Data.DataColumn("DESCRIPTION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPTION)
            Me.columnItem = New Global.System.Data.DataColumn("Item", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.columnItem.ExtendedProperties.Add("Generator_ColumnPropNameInRow", "Item")
            Me.columnItem.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "ItemColumn")
            Me.columnItem.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnItem")
            Me.columnItem.ExtendedProperties.Add("Generator_UserColumnName", "Item")
            MyBase.Columns.Add(Me.columnItem)
            Me.columnQTE = New Global.System.Data.DataColumn("QTE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTE)
            Me.columnUOM = New Global.System.Data.DataColumn("UOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUOM)
            Me.columnPOIDSNET = New Global.System.Data.DataColumn("POIDSNET", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPOIDSNET)
            Me.columnPOIDSNETTOTAL = New Global.System.Data.DataColumn("POIDSNETTOTAL", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPOIDSNETTOTAL)
            Me.columnMANUFACTURER = New Global.System.Data.DataColumn("MANUFACTURER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMANUFACTURER)
            Me.columnPAYS_ORIGIN = New Global.System.Data.DataColumn("PAYS_ORIGIN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPAYS_ORIGIN)
            Me.columnPAYS_MANUFACTURER = New Global.System.Data.DataColumn("PAYS_MANUFACTURER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPAYS_MANUFACTURER)
            Me.columnQTE_ORDERED = New Global.System.Data.DataColumn("QTE_ORDERED", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTE_ORDERED)
            Me.columnUOM_ORDERED = New Global.System.Data.DataColumn("UOM_ORDERED", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUOM_ORDERED)
            Me.columnBACKORDER = New Global.System.Data.DataColumn("BACKORDER", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBACKORDER)
            Me.columnEXPIRYDATE = New Global.System.Data.DataColumn("EXPIRYDATE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEXPIRYDATE)
            Me.columnREFCLIENT = New Global.System.Data.DataColumn("REFCLIENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREFCLIENT)
            Me.columnPkgItem = New Global.System.Data.DataColumn("PkgItem", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPkgItem)
            Me.columnDN_NUMDOC = New Global.System.Data.DataColumn("DN_NUMDOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDN_NUMDOC)
            Me.columnSNBN = New Global.System.Data.DataColumn("SNBN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSNBN)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_VLGNEXPCLIENT_PKGRow() As TBL_VLGNEXPCLIENT_PKGRow
            Return CType(Me.NewRow,TBL_VLGNEXPCLIENT_PKGRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_VLGNEXPCLIENT_PKGRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_VLGNEXPCLIENT_PKGRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TBL_VLGNEXPCLIENT_PKGRowChanged(Me, New TBL_VLGNEXPCLIENT_PKGRowChangeEvent(CType(e.Row,TBL_VLGNEXPCLIENT_PKGRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TBL_VLGNEXPCLIENT_PKGRowChanging(Me, New TBL_VLGNEXPCLIENT_PKGRowChangeEvent(CType(e.Row,TBL_VLGNEXPCLIENT_PKGRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TBL_VLGNEXPCLIENT_PKGRowDeleted(Me, New TBL_VLGNEXPCLIENT_PKGRowChangeEvent(CType(e.Row,TBL_VLGNEXPCLIENT_PKGRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TBL_VLGNEXPCLIENT_PKGRowDeleting(Me, New TBL_VLGNEXPCLIENT_PKGRowChangeEvent(CType(e.Row,TBL_VLGNEXPCLIENT_PKGRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_VLGNEXPCLIENT_PKGRow(ByVal row As TBL_VLGNEXPCLIENT_PKGRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dts_lgnPackingList = New dts_lgnPackingList()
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
            attribute2.FixedValue = "TBL_VLGNEXPCLIENT_PKGDataTable"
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
        
        Public Delegate Sub TotalPoidsChangedEventHandler()
        
        Private m_updatingPrice As Boolean = False
        
        Public Event TotalPoidsChanged As TotalPoidsChangedEventHandler
        
        Private Sub TBL_VLGNEXPCLIENT_PKGDataTable_ColumnChanging(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles MyBase.ColumnChanged
            If (e.Column.ColumnName = Me.POIDSNETColumn.ColumnName) Then
                Me.updateFromPoidsNet(CType(e.Row, TBL_VLGNEXPCLIENT_PKGRow))
            End If
            If (e.Column.ColumnName = Me.POIDSNETTOTALColumn.ColumnName) Then
                Me.updateFromPoidsTotal(CType(e.Row, TBL_VLGNEXPCLIENT_PKGRow))
            End If
            RaiseEvent TotalPoidsChanged()
        End Sub
        
        Private Sub updateFromPoidsNet(ByVal row As TBL_VLGNEXPCLIENT_PKGRow)
            If (Me.m_updatingPrice) Then
                'Si déjà dans la modification du prix unitaire 
                'on  ne continue pas
                Return
            End If
            Me.m_updatingPrice = True
            Try
                row.POIDSNETTOTAL = row.POIDSNET * row.QTE
            Finally
                Me.m_updatingPrice = False
            End Try
        End Sub
        
        Private Sub updateFromPoidsTotal(ByVal row As TBL_VLGNEXPCLIENT_PKGRow)
            If (Me.m_updatingPrice) Then
                'Si déjà dans la modification du prix unitaire
                'on ne continue pas
                Return
            End If
            Me.m_updatingPrice = True
            Try
                If (row.QTE <> 0) Then
                    row.POIDSNET = row.POIDSNETTOTAL / row.QTE
                End If
            Finally
                Me.m_updatingPrice = False
            End Try
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TBL_VLGNEXPCLIENT_PKGRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_VLGNEXPCLIENT_PKG As TBL_VLGNEXPCLIENT_PKGDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_VLGNEXPCLIENT_PKG = CType(Me.Table,TBL_VLGNEXPCLIENT_PKGDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDLGNEXPCLIENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.IDLGNEXPCLIENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDLGNEXPCLIENT' dans la table 'TBL_VLGNEXPCLIENT_PKG' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.IDLGNEXPCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDEXP() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.IDEXPColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDEXP' dans la table 'TBL_VLGNEXPCLIENT_PKG' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.IDEXPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMEROPACKAGE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.NUMEROPACKAGEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NUMEROPACKAGE' dans la table 'TBL_VLGNEXPCLIENT_PKG' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.NUMEROPACKAGEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property INVOICE_NUMBER() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.INVOICE_NUMBERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'INVOICE_NUMBER' dans la table 'TBL_VLGNEXPCLIENT_PKG' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.INVOICE_NUMBERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.PNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PN' dans la table 'TBL_VLGNEXPCLIENT_PKG' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.PNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIPTION() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.DESCRIPTIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DESCRIPTION' dans la table 'TBL_VLGNEXPCLIENT_PKG' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.DESCRIPTIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Item() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.ItemColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Item' dans la table 'TBL_VLGNEXPCLIENT_PKG' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.ItemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.QTEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTE' dans la table 'TBL_VLGNEXPCLIENT_PKG' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.QTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UOM() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.UOMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'UOM' dans la table 'TBL_VLGNEXPCLIENT_PKG' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.UOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property POIDSNET() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.POIDSNETColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'POIDSNET' dans la table 'TBL_VLGNEXPCLIENT_PKG' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.POIDSNETColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property POIDSNETTOTAL() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.POIDSNETTOTALColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'POIDSNETTOTAL' dans la table 'TBL_VLGNEXPCLIENT_PKG' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.POIDSNETTOTALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MANUFACTURER() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.MANUFACTURERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'MANUFACTURER' dans la table 'TBL_VLGNEXPCLIENT_PKG' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.MANUFACTURERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PAYS_ORIGIN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.PAYS_ORIGINColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PAYS_ORIGIN' dans la table 'TBL_VLGNEXPCLIENT_PKG' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.PAYS_ORIGINColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PAYS_MANUFACTURER() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.PAYS_MANUFACTURERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PAYS_MANUFACTURER' dans la table 'TBL_VLGNEXPCLIENT_PK"& _ 
                            "G' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.PAYS_MANUFACTURERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTE_ORDERED() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.QTE_ORDEREDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTE_ORDERED' dans la table 'TBL_VLGNEXPCLIENT_PKG' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.QTE_ORDEREDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UOM_ORDERED() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.UOM_ORDEREDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'UOM_ORDERED' dans la table 'TBL_VLGNEXPCLIENT_PKG' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.UOM_ORDEREDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BACKORDER() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.BACKORDERColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'BACKORDER' dans la table 'TBL_VLGNEXPCLIENT_PKG' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.BACKORDERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EXPIRYDATE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.EXPIRYDATEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'EXPIRYDATE' dans la table 'TBL_VLGNEXPCLIENT_PKG' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.EXPIRYDATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REFCLIENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.REFCLIENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REFCLIENT' dans la table 'TBL_VLGNEXPCLIENT_PKG' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.REFCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PkgItem() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.PkgItemColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PkgItem' dans la table 'TBL_VLGNEXPCLIENT_PKG' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.PkgItemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DN_NUMDOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.DN_NUMDOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DN_NUMDOC' dans la table 'TBL_VLGNEXPCLIENT_PKG' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.DN_NUMDOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SNBN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.SNBNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SNBN' dans la table 'TBL_VLGNEXPCLIENT_PKG' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.SNBNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDLGNEXPCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.IDLGNEXPCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDLGNEXPCLIENTNull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.IDLGNEXPCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDEXPNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.IDEXPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDEXPNull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.IDEXPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMEROPACKAGENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.NUMEROPACKAGEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMEROPACKAGENull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.NUMEROPACKAGEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsINVOICE_NUMBERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.INVOICE_NUMBERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetINVOICE_NUMBERNull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.INVOICE_NUMBERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.PNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPNNull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.PNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIPTIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.DESCRIPTIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIPTIONNull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.DESCRIPTIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsItemNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.ItemColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetItemNull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.ItemColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.QTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTENull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.QTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUOMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.UOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUOMNull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.UOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPOIDSNETNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.POIDSNETColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPOIDSNETNull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.POIDSNETColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPOIDSNETTOTALNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.POIDSNETTOTALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPOIDSNETTOTALNull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.POIDSNETTOTALColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMANUFACTURERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.MANUFACTURERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMANUFACTURERNull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.MANUFACTURERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPAYS_ORIGINNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.PAYS_ORIGINColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPAYS_ORIGINNull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.PAYS_ORIGINColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPAYS_MANUFACTURERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.PAYS_MANUFACTURERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPAYS_MANUFACTURERNull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.PAYS_MANUFACTURERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTE_ORDEREDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.QTE_ORDEREDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTE_ORDEREDNull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.QTE_ORDEREDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUOM_ORDEREDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.UOM_ORDEREDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUOM_ORDEREDNull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.UOM_ORDEREDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBACKORDERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.BACKORDERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBACKORDERNull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.BACKORDERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEXPIRYDATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.EXPIRYDATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEXPIRYDATENull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.EXPIRYDATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREFCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.REFCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREFCLIENTNull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.REFCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPkgItemNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.PkgItemColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPkgItemNull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.PkgItemColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDN_NUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.DN_NUMDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDN_NUMDOCNull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.DN_NUMDOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSNBNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNEXPCLIENT_PKG.SNBNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSNBNNull()
            Me(Me.tableTBL_VLGNEXPCLIENT_PKG.SNBNColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_VLGNEXPCLIENT_PKGRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_VLGNEXPCLIENT_PKGRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_VLGNEXPCLIENT_PKGRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_VLGNEXPCLIENT_PKGRow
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
