'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dts_stat_purchases_delay"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class dts_stat_purchases_delay
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_STAT_PURCHASE_DELAY As TBL_STAT_PURCHASE_DELAYDataTable
    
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
            If (Not (ds.Tables("TBL_STAT_PURCHASE_DELAY")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_STAT_PURCHASE_DELAYDataTable(ds.Tables("TBL_STAT_PURCHASE_DELAY")))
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
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content),  _
     Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property TBL_STAT_PURCHASE_DELAY() As TBL_STAT_PURCHASE_DELAYDataTable
        Get
            Return Me.tableTBL_STAT_PURCHASE_DELAY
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
        Dim cln As dts_stat_purchases_delay = CType(MyBase.Clone,dts_stat_purchases_delay)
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
            If (Not (ds.Tables("TBL_STAT_PURCHASE_DELAY")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_STAT_PURCHASE_DELAYDataTable(ds.Tables("TBL_STAT_PURCHASE_DELAY")))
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
        Me.tableTBL_STAT_PURCHASE_DELAY = CType(MyBase.Tables("TBL_STAT_PURCHASE_DELAY"),TBL_STAT_PURCHASE_DELAYDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_STAT_PURCHASE_DELAY) Is Nothing) Then
                Me.tableTBL_STAT_PURCHASE_DELAY.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dts_stat_purchases_delay"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_STAT_PURCHASE_DELAY = New TBL_STAT_PURCHASE_DELAYDataTable()
        MyBase.Tables.Add(Me.tableTBL_STAT_PURCHASE_DELAY)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_STAT_PURCHASE_DELAY() As Boolean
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
        Dim ds As dts_stat_purchases_delay = New dts_stat_purchases_delay()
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
    
    Public Delegate Sub TBL_STAT_PURCHASE_DELAYRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_STAT_PURCHASE_DELAYRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class TBL_STAT_PURCHASE_DELAYDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_STAT_PURCHASE_DELAYRow)
        
        Private columnidcmdclient As Global.System.Data.DataColumn
        
        Private columnidclient As Global.System.Data.DataColumn
        
        Private columnidsite As Global.System.Data.DataColumn
        
        Private columnidlgncmdclient As Global.System.Data.DataColumn
        
        Private columnrang As Global.System.Data.DataColumn
        
        Private columnCUSTOMER_CODE As Global.System.Data.DataColumn
        
        Private columnCUSTOMER_NAME As Global.System.Data.DataColumn
        
        Private _columnREQ_ As Global.System.Data.DataColumn
        
        Private columnDATE_REQ As Global.System.Data.DataColumn
        
        Private columnCUST_ORDER_DATE As Global.System.Data.DataColumn
        
        Private columnPRIORITY As Global.System.Data.DataColumn
        
        Private columnPRIORITY_AUTHORIZED_LEADTIME As Global.System.Data.DataColumn
        
        Private columnPN As Global.System.Data.DataColumn
        
        Private columnQTY As Global.System.Data.DataColumn
        
        Private columnREQ_EXPECTED_LEADTIME As Global.System.Data.DataColumn
        
        Private _columnPO_ As Global.System.Data.DataColumn
        
        Private columnDATE_PO As Global.System.Data.DataColumn
        
        Private columnDATE_PO_SENT As Global.System.Data.DataColumn
        
        Private columnREAL_RECORDED_LEADTIME As Global.System.Data.DataColumn
        
        Private columnNBDAYS_OF_DELAY As Global.System.Data.DataColumn
        
        Private columnidfour As Global.System.Data.DataColumn
        
        Private columnVENDOR_CODE As Global.System.Data.DataColumn
        
        Private columnVENDOR_NAME As Global.System.Data.DataColumn
        
        Private columnIDCMDFOUR As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_STAT_PURCHASE_DELAY"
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
        Public ReadOnly Property idcmdclientColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidcmdclient
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idclientColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidclient
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idsiteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidsite
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idlgncmdclientColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidlgncmdclient
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property rangColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrang
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CUSTOMER_CODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUSTOMER_CODE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CUSTOMER_NAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUSTOMER_NAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _REQ_Column() As Global.System.Data.DataColumn
            Get
                Return Me._columnREQ_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATE_REQColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATE_REQ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CUST_ORDER_DATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUST_ORDER_DATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRIORITYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIORITY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRIORITY_AUTHORIZED_LEADTIMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIORITY_AUTHORIZED_LEADTIME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REQ_EXPECTED_LEADTIMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREQ_EXPECTED_LEADTIME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _PO_Column() As Global.System.Data.DataColumn
            Get
                Return Me._columnPO_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATE_POColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATE_PO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATE_PO_SENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATE_PO_SENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REAL_RECORDED_LEADTIMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREAL_RECORDED_LEADTIME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NBDAYS_OF_DELAYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNBDAYS_OF_DELAY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idfourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidfour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDOR_CODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDOR_CODE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDOR_NAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDOR_NAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCMDFOURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCMDFOUR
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_STAT_PURCHASE_DELAYRow
            Get
                Return CType(Me.Rows(index),TBL_STAT_PURCHASE_DELAYRow)
            End Get
        End Property
        
        Public Event TBL_STAT_PURCHASE_DELAYRowChanging As TBL_STAT_PURCHASE_DELAYRowChangeEventHandler
        
        Public Event TBL_STAT_PURCHASE_DELAYRowChanged As TBL_STAT_PURCHASE_DELAYRowChangeEventHandler
        
        Public Event TBL_STAT_PURCHASE_DELAYRowDeleting As TBL_STAT_PURCHASE_DELAYRowChangeEventHandler
        
        Public Event TBL_STAT_PURCHASE_DELAYRowDeleted As TBL_STAT_PURCHASE_DELAYRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_STAT_PURCHASE_DELAYRow(ByVal row As TBL_STAT_PURCHASE_DELAYRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_STAT_PURCHASE_DELAYRow( _
                    ByVal idcmdclient As Integer,  _
                    ByVal idclient As Integer,  _
                    ByVal idsite As Integer,  _
                    ByVal idlgncmdclient As Integer,  _
                    ByVal rang As Integer,  _
                    ByVal CUSTOMER_CODE As String,  _
                    ByVal CUSTOMER_NAME As String,  _
                    ByVal _REQ_ As String,  _
                    ByVal DATE_REQ As Date,  _
                    ByVal CUST_ORDER_DATE As Date,  _
                    ByVal PRIORITY As String,  _
                    ByVal PRIORITY_AUTHORIZED_LEADTIME As Integer,  _
                    ByVal PN As String,  _
                    ByVal QTY As Decimal,  _
                    ByVal REQ_EXPECTED_LEADTIME As Integer,  _
                    ByVal _PO_ As String,  _
                    ByVal DATE_PO As Date,  _
                    ByVal DATE_PO_SENT As Date,  _
                    ByVal REAL_RECORDED_LEADTIME As Integer,  _
                    ByVal NBDAYS_OF_DELAY As Integer,  _
                    ByVal idfour As Integer,  _
                    ByVal VENDOR_CODE As String,  _
                    ByVal VENDOR_NAME As String,  _
                    ByVal IDCMDFOUR As Integer) As TBL_STAT_PURCHASE_DELAYRow
            Dim rowTBL_STAT_PURCHASE_DELAYRow As TBL_STAT_PURCHASE_DELAYRow = CType(Me.NewRow,TBL_STAT_PURCHASE_DELAYRow)
            Dim columnValuesArray() As Object = New Object() {idcmdclient, idclient, idsite, idlgncmdclient, rang, CUSTOMER_CODE, CUSTOMER_NAME, _REQ_, DATE_REQ, CUST_ORDER_DATE, PRIORITY, PRIORITY_AUTHORIZED_LEADTIME, PN, QTY, REQ_EXPECTED_LEADTIME, _PO_, DATE_PO, DATE_PO_SENT, REAL_RECORDED_LEADTIME, NBDAYS_OF_DELAY, idfour, VENDOR_CODE, VENDOR_NAME, IDCMDFOUR}
            rowTBL_STAT_PURCHASE_DELAYRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_STAT_PURCHASE_DELAYRow)
            Return rowTBL_STAT_PURCHASE_DELAYRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_STAT_PURCHASE_DELAYDataTable = CType(MyBase.Clone,TBL_STAT_PURCHASE_DELAYDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_STAT_PURCHASE_DELAYDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidcmdclient = MyBase.Columns("idcmdclient")
            Me.columnidclient = MyBase.Columns("idclient")
            Me.columnidsite = MyBase.Columns("idsite")
            Me.columnidlgncmdclient = MyBase.Columns("idlgncmdclient")
            Me.columnrang = MyBase.Columns("rang")
            Me.columnCUSTOMER_CODE = MyBase.Columns("CUSTOMER_CODE")
            Me.columnCUSTOMER_NAME = MyBase.Columns("CUSTOMER_NAME")
            Me._columnREQ_ = MyBase.Columns("REQ#")
            Me.columnDATE_REQ = MyBase.Columns("DATE_REQ")
            Me.columnCUST_ORDER_DATE = MyBase.Columns("CUST_ORDER_DATE")
            Me.columnPRIORITY = MyBase.Columns("PRIORITY")
            Me.columnPRIORITY_AUTHORIZED_LEADTIME = MyBase.Columns("PRIORITY_AUTHORIZED_LEADTIME")
            Me.columnPN = MyBase.Columns("PN")
            Me.columnQTY = MyBase.Columns("QTY")
            Me.columnREQ_EXPECTED_LEADTIME = MyBase.Columns("REQ_EXPECTED_LEADTIME")
            Me._columnPO_ = MyBase.Columns("PO#")
            Me.columnDATE_PO = MyBase.Columns("DATE_PO")
            Me.columnDATE_PO_SENT = MyBase.Columns("DATE_PO_SENT")
            Me.columnREAL_RECORDED_LEADTIME = MyBase.Columns("REAL_RECORDED_LEADTIME")
            Me.columnNBDAYS_OF_DELAY = MyBase.Columns("NBDAYS_OF_DELAY")
            Me.columnidfour = MyBase.Columns("idfour")
            Me.columnVENDOR_CODE = MyBase.Columns("VENDOR_CODE")
            Me.columnVENDOR_NAME = MyBase.Columns("VENDOR_NAME")
            Me.columnIDCMDFOUR = MyBase.Columns("IDCMDFOUR")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidcmdclient = New Global.System.Data.DataColumn("idcmdclient", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidcmdclient)
            Me.columnidclient = New Global.System.Data.DataColumn("idclient", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidclient)
            Me.columnidsite = New Global.System.Data.DataColumn("idsite", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidsite)
            Me.columnidlgncmdclient = New Global.System.Data.DataColumn("idlgncmdclient", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidlgncmdclient)
            Me.columnrang = New Global.System.Data.DataColumn("rang", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrang)
            Me.columnCUSTOMER_CODE = New Global.System.Data.DataColumn("CUSTOMER_CODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUSTOMER_CODE)
            Me.columnCUSTOMER_NAME = New Global.System.Data.DataColumn("CUSTOMER_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUSTOMER_NAME)
            Me._columnREQ_ = New Global.System.Data.DataColumn("REQ#", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me._columnREQ_.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnREQ_")
            Me._columnREQ_.ExtendedProperties.Add("Generator_UserColumnName", "REQ#")
            MyBase.Columns.Add(Me._columnREQ_)
            Me.columnDATE_REQ = New Global.System.Data.DataColumn("DATE_REQ", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATE_REQ)
            Me.columnCUST_ORDER_DATE = New Global.System.Data.DataColumn("CUST_ORDER_DATE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUST_ORDER_DATE)
            Me.columnPRIORITY = New Global.System.Data.DataColumn("PRIORITY", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIORITY)
            Me.columnPRIORITY_AUTHORIZED_LEADTIME = New Global.System.Data.DataColumn("PRIORITY_AUTHORIZED_LEADTIME", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIORITY_AUTHORIZED_LEADTIME)
            Me.columnPN = New Global.System.Data.DataColumn("PN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPN)
            Me.columnQTY = New Global.System.Data.DataColumn("QTY", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTY)
            Me.columnREQ_EXPECTED_LEADTIME = New Global.System.Data.DataColumn("REQ_EXPECTED_LEADTIME", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREQ_EXPECTED_LEADTIME)
            Me._columnPO_ = New Global.System.Data.DataColumn("PO#", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me._columnPO_.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnPO_")
            Me._columnPO_.ExtendedProperties.Add("Generator_UserColumnName", "PO#")
            MyBase.Columns.Add(Me._columnPO_)
            Me.columnDATE_PO = New Global.System.Data.DataColumn("DATE_PO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATE_PO)
            Me.columnDATE_PO_SENT = New Global.System.Data.DataColumn("DATE_PO_SENT", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATE_PO_SENT)
            Me.columnREAL_RECORDED_LEADTIME = New Global.System.Data.DataColumn("REAL_RECORDED_LEADTIME", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREAL_RECORDED_LEADTIME)
            Me.columnNBDAYS_OF_DELAY = New Global.System.Data.DataColumn("NBDAYS_OF_DELAY", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNBDAYS_OF_DELAY)
            Me.columnidfour = New Global.System.Data.DataColumn("idfour", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidfour)
            Me.columnVENDOR_CODE = New Global.System.Data.DataColumn("VENDOR_CODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVENDOR_CODE)
            Me.columnVENDOR_NAME = New Global.System.Data.DataColumn("VENDOR_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVENDOR_NAME)
            Me.columnIDCMDFOUR = New Global.System.Data.DataColumn("IDCMDFOUR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCMDFOUR)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_STAT_PURCHASE_DELAYRow() As TBL_STAT_PURCHASE_DELAYRow
            Return CType(Me.NewRow,TBL_STAT_PURCHASE_DELAYRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_STAT_PURCHASE_DELAYRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_STAT_PURCHASE_DELAYRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TBL_STAT_PURCHASE_DELAYRowChanged(Me, New TBL_STAT_PURCHASE_DELAYRowChangeEvent(CType(e.Row,TBL_STAT_PURCHASE_DELAYRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TBL_STAT_PURCHASE_DELAYRowChanging(Me, New TBL_STAT_PURCHASE_DELAYRowChangeEvent(CType(e.Row,TBL_STAT_PURCHASE_DELAYRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TBL_STAT_PURCHASE_DELAYRowDeleted(Me, New TBL_STAT_PURCHASE_DELAYRowChangeEvent(CType(e.Row,TBL_STAT_PURCHASE_DELAYRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TBL_STAT_PURCHASE_DELAYRowDeleting(Me, New TBL_STAT_PURCHASE_DELAYRowChangeEvent(CType(e.Row,TBL_STAT_PURCHASE_DELAYRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_STAT_PURCHASE_DELAYRow(ByVal row As TBL_STAT_PURCHASE_DELAYRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dts_stat_purchases_delay = New dts_stat_purchases_delay()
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
            attribute2.FixedValue = "TBL_STAT_PURCHASE_DELAYDataTable"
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
    Public Class TBL_STAT_PURCHASE_DELAYRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_STAT_PURCHASE_DELAY As TBL_STAT_PURCHASE_DELAYDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_STAT_PURCHASE_DELAY = CType(Me.Table,TBL_STAT_PURCHASE_DELAYDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idcmdclient() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.idcmdclientColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idcmdclient' dans la table 'TBL_STAT_PURCHASE_DELAY' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.idcmdclientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idclient() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.idclientColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idclient' dans la table 'TBL_STAT_PURCHASE_DELAY' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.idclientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idsite() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.idsiteColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idsite' dans la table 'TBL_STAT_PURCHASE_DELAY' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.idsiteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idlgncmdclient() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.idlgncmdclientColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idlgncmdclient' dans la table 'TBL_STAT_PURCHASE_DELAY' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.idlgncmdclientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property rang() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.rangColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'rang' dans la table 'TBL_STAT_PURCHASE_DELAY' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.rangColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CUSTOMER_CODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.CUSTOMER_CODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CUSTOMER_CODE' dans la table 'TBL_STAT_PURCHASE_DELAY' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.CUSTOMER_CODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CUSTOMER_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.CUSTOMER_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CUSTOMER_NAME' dans la table 'TBL_STAT_PURCHASE_DELAY' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.CUSTOMER_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _REQ_() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY._REQ_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REQ#' dans la table 'TBL_STAT_PURCHASE_DELAY' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY._REQ_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATE_REQ() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.DATE_REQColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATE_REQ' dans la table 'TBL_STAT_PURCHASE_DELAY' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.DATE_REQColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CUST_ORDER_DATE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.CUST_ORDER_DATEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CUST_ORDER_DATE' dans la table 'TBL_STAT_PURCHASE_DELAY' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.CUST_ORDER_DATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIORITY() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.PRIORITYColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIORITY' dans la table 'TBL_STAT_PURCHASE_DELAY' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.PRIORITYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIORITY_AUTHORIZED_LEADTIME() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.PRIORITY_AUTHORIZED_LEADTIMEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIORITY_AUTHORIZED_LEADTIME' dans la table 'TBL_STAT_PURC"& _ 
                            "HASE_DELAY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.PRIORITY_AUTHORIZED_LEADTIMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.PNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PN' dans la table 'TBL_STAT_PURCHASE_DELAY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.PNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTY() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.QTYColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTY' dans la table 'TBL_STAT_PURCHASE_DELAY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.QTYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REQ_EXPECTED_LEADTIME() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.REQ_EXPECTED_LEADTIMEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REQ_EXPECTED_LEADTIME' dans la table 'TBL_STAT_PURCHASE_D"& _ 
                            "ELAY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.REQ_EXPECTED_LEADTIMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _PO_() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY._PO_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PO#' dans la table 'TBL_STAT_PURCHASE_DELAY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY._PO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATE_PO() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.DATE_POColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATE_PO' dans la table 'TBL_STAT_PURCHASE_DELAY' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.DATE_POColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATE_PO_SENT() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.DATE_PO_SENTColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATE_PO_SENT' dans la table 'TBL_STAT_PURCHASE_DELAY' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.DATE_PO_SENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REAL_RECORDED_LEADTIME() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.REAL_RECORDED_LEADTIMEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REAL_RECORDED_LEADTIME' dans la table 'TBL_STAT_PURCHASE_DE"& _ 
                            "LAY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.REAL_RECORDED_LEADTIMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NBDAYS_OF_DELAY() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.NBDAYS_OF_DELAYColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NBDAYS_OF_DELAY' dans la table 'TBL_STAT_PURCHASE_DELAY' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.NBDAYS_OF_DELAYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idfour() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.idfourColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idfour' dans la table 'TBL_STAT_PURCHASE_DELAY' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.idfourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDOR_CODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.VENDOR_CODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'VENDOR_CODE' dans la table 'TBL_STAT_PURCHASE_DELAY' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.VENDOR_CODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDOR_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.VENDOR_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'VENDOR_NAME' dans la table 'TBL_STAT_PURCHASE_DELAY' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.VENDOR_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCMDFOUR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_PURCHASE_DELAY.IDCMDFOURColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCMDFOUR' dans la table 'TBL_STAT_PURCHASE_DELAY' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_PURCHASE_DELAY.IDCMDFOURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidcmdclientNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.idcmdclientColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidcmdclientNull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.idcmdclientColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidclientNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.idclientColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidclientNull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.idclientColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidsiteNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.idsiteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidsiteNull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.idsiteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidlgncmdclientNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.idlgncmdclientColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidlgncmdclientNull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.idlgncmdclientColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrangNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.rangColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrangNull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.rangColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCUSTOMER_CODENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.CUSTOMER_CODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCUSTOMER_CODENull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.CUSTOMER_CODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCUSTOMER_NAMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.CUSTOMER_NAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCUSTOMER_NAMENull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.CUSTOMER_NAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_REQ_Null() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY._REQ_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_REQ_Null()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY._REQ_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATE_REQNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.DATE_REQColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATE_REQNull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.DATE_REQColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCUST_ORDER_DATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.CUST_ORDER_DATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCUST_ORDER_DATENull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.CUST_ORDER_DATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIORITYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.PRIORITYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIORITYNull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.PRIORITYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIORITY_AUTHORIZED_LEADTIMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.PRIORITY_AUTHORIZED_LEADTIMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIORITY_AUTHORIZED_LEADTIMENull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.PRIORITY_AUTHORIZED_LEADTIMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.PNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPNNull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.PNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.QTYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTYNull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.QTYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREQ_EXPECTED_LEADTIMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.REQ_EXPECTED_LEADTIMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREQ_EXPECTED_LEADTIMENull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.REQ_EXPECTED_LEADTIMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_PO_Null() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY._PO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_PO_Null()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY._PO_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATE_PONull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.DATE_POColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATE_PONull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.DATE_POColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATE_PO_SENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.DATE_PO_SENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATE_PO_SENTNull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.DATE_PO_SENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREAL_RECORDED_LEADTIMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.REAL_RECORDED_LEADTIMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREAL_RECORDED_LEADTIMENull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.REAL_RECORDED_LEADTIMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNBDAYS_OF_DELAYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.NBDAYS_OF_DELAYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNBDAYS_OF_DELAYNull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.NBDAYS_OF_DELAYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidfourNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.idfourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidfourNull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.idfourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDOR_CODENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.VENDOR_CODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDOR_CODENull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.VENDOR_CODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDOR_NAMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.VENDOR_NAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDOR_NAMENull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.VENDOR_NAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCMDFOURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_PURCHASE_DELAY.IDCMDFOURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCMDFOURNull()
            Me(Me.tableTBL_STAT_PURCHASE_DELAY.IDCMDFOURColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_STAT_PURCHASE_DELAYRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_STAT_PURCHASE_DELAYRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_STAT_PURCHASE_DELAYRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_STAT_PURCHASE_DELAYRow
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
