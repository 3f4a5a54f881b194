Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dts_stat_total_delay"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dts_stat_total_delay
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_STAT_TOTAL_DELAY As TBL_STAT_TOTAL_DELAYDataTable
    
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("TBL_STAT_TOTAL_DELAY")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_STAT_TOTAL_DELAYDataTable(ds.Tables("TBL_STAT_TOTAL_DELAY")))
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
    Public ReadOnly Property TBL_STAT_TOTAL_DELAY() As TBL_STAT_TOTAL_DELAYDataTable
        Get
            Return Me.tableTBL_STAT_TOTAL_DELAY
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
        Dim cln As dts_stat_total_delay = CType(MyBase.Clone,dts_stat_total_delay)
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("TBL_STAT_TOTAL_DELAY")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_STAT_TOTAL_DELAYDataTable(ds.Tables("TBL_STAT_TOTAL_DELAY")))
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
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
        Me.tableTBL_STAT_TOTAL_DELAY = CType(MyBase.Tables("TBL_STAT_TOTAL_DELAY"),TBL_STAT_TOTAL_DELAYDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_STAT_TOTAL_DELAY) Is Nothing) Then
                Me.tableTBL_STAT_TOTAL_DELAY.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dts_stat_total_delay"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_STAT_TOTAL_DELAY = New TBL_STAT_TOTAL_DELAYDataTable
        MyBase.Tables.Add(Me.tableTBL_STAT_TOTAL_DELAY)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_STAT_TOTAL_DELAY() As Boolean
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
        Dim ds As dts_stat_total_delay = New dts_stat_total_delay
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    
    Public Delegate Sub TBL_STAT_TOTAL_DELAYRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_STAT_TOTAL_DELAYRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TBL_STAT_TOTAL_DELAYDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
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
        
        Private columnLATEST_ORDER_ACK_SENT_ON As Global.System.Data.DataColumn
        
        Private columnPRIORITY As Global.System.Data.DataColumn
        
        Private columnPN As Global.System.Data.DataColumn
        
        Private columnQTY As Global.System.Data.DataColumn
        
        Private columnQTY_SHIPPED As Global.System.Data.DataColumn
        
        Private columnLATEST_SHIPPING_DATE As Global.System.Data.DataColumn
        
        Private columnNB_OF_SHIPPING As Global.System.Data.DataColumn
        
        Private columnREQ_EXPECTED_LEADTIME As Global.System.Data.DataColumn
        
        Private columnREAL_RECORDED_LEADTIME As Global.System.Data.DataColumn
        
        Private columnNBDAYS_OF_DELAY As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_STAT_TOTAL_DELAY"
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
        Public ReadOnly Property LATEST_ORDER_ACK_SENT_ONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLATEST_ORDER_ACK_SENT_ON
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRIORITYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIORITY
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
        Public ReadOnly Property QTY_SHIPPEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTY_SHIPPED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LATEST_SHIPPING_DATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLATEST_SHIPPING_DATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NB_OF_SHIPPINGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNB_OF_SHIPPING
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REQ_EXPECTED_LEADTIMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREQ_EXPECTED_LEADTIME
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_STAT_TOTAL_DELAYRow
            Get
                Return CType(Me.Rows(index),TBL_STAT_TOTAL_DELAYRow)
            End Get
        End Property
        
        Public Event TBL_STAT_TOTAL_DELAYRowChanging As TBL_STAT_TOTAL_DELAYRowChangeEventHandler
        
        Public Event TBL_STAT_TOTAL_DELAYRowChanged As TBL_STAT_TOTAL_DELAYRowChangeEventHandler
        
        Public Event TBL_STAT_TOTAL_DELAYRowDeleting As TBL_STAT_TOTAL_DELAYRowChangeEventHandler
        
        Public Event TBL_STAT_TOTAL_DELAYRowDeleted As TBL_STAT_TOTAL_DELAYRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_STAT_TOTAL_DELAYRow(ByVal row As TBL_STAT_TOTAL_DELAYRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_STAT_TOTAL_DELAYRow(ByVal idcmdclient As Integer, ByVal idclient As Integer, ByVal idsite As Integer, ByVal idlgncmdclient As Integer, ByVal rang As Integer, ByVal CUSTOMER_CODE As String, ByVal CUSTOMER_NAME As String, ByVal _REQ_ As String, ByVal DATE_REQ As Date, ByVal CUST_ORDER_DATE As Date, ByVal LATEST_ORDER_ACK_SENT_ON As Date, ByVal PRIORITY As String, ByVal PN As String, ByVal QTY As Decimal, ByVal QTY_SHIPPED As Decimal, ByVal LATEST_SHIPPING_DATE As Date, ByVal NB_OF_SHIPPING As Integer, ByVal REQ_EXPECTED_LEADTIME As Integer, ByVal REAL_RECORDED_LEADTIME As Integer, ByVal NBDAYS_OF_DELAY As Integer) As TBL_STAT_TOTAL_DELAYRow
            Dim rowTBL_STAT_TOTAL_DELAYRow As TBL_STAT_TOTAL_DELAYRow = CType(Me.NewRow,TBL_STAT_TOTAL_DELAYRow)
            Dim columnValuesArray() As Object = New Object() {idcmdclient, idclient, idsite, idlgncmdclient, rang, CUSTOMER_CODE, CUSTOMER_NAME, _REQ_, DATE_REQ, CUST_ORDER_DATE, LATEST_ORDER_ACK_SENT_ON, PRIORITY, PN, QTY, QTY_SHIPPED, LATEST_SHIPPING_DATE, NB_OF_SHIPPING, REQ_EXPECTED_LEADTIME, REAL_RECORDED_LEADTIME, NBDAYS_OF_DELAY}
            rowTBL_STAT_TOTAL_DELAYRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_STAT_TOTAL_DELAYRow)
            Return rowTBL_STAT_TOTAL_DELAYRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_STAT_TOTAL_DELAYDataTable = CType(MyBase.Clone,TBL_STAT_TOTAL_DELAYDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_STAT_TOTAL_DELAYDataTable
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
            Me.columnLATEST_ORDER_ACK_SENT_ON = New Global.System.Data.DataColumn("LATEST_ORDER_ACK_SENT_ON", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLATEST_ORDER_ACK_SENT_ON)
            Me.columnPRIORITY = New Global.System.Data.DataColumn("PRIORITY", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIORITY)
            Me.columnPN = New Global.System.Data.DataColumn("PN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPN)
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
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_STAT_TOTAL_DELAYRow() As TBL_STAT_TOTAL_DELAYRow
            Return CType(Me.NewRow,TBL_STAT_TOTAL_DELAYRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_STAT_TOTAL_DELAYRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_STAT_TOTAL_DELAYRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_STAT_TOTAL_DELAYRowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_STAT_TOTAL_DELAYRowChanged(Me, New TBL_STAT_TOTAL_DELAYRowChangeEvent(CType(e.Row,TBL_STAT_TOTAL_DELAYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_STAT_TOTAL_DELAYRowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_STAT_TOTAL_DELAYRowChanging(Me, New TBL_STAT_TOTAL_DELAYRowChangeEvent(CType(e.Row,TBL_STAT_TOTAL_DELAYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_STAT_TOTAL_DELAYRowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_STAT_TOTAL_DELAYRowDeleted(Me, New TBL_STAT_TOTAL_DELAYRowChangeEvent(CType(e.Row,TBL_STAT_TOTAL_DELAYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_STAT_TOTAL_DELAYRowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_STAT_TOTAL_DELAYRowDeleting(Me, New TBL_STAT_TOTAL_DELAYRowChangeEvent(CType(e.Row,TBL_STAT_TOTAL_DELAYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_STAT_TOTAL_DELAYRow(ByVal row As TBL_STAT_TOTAL_DELAYRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dts_stat_total_delay = New dts_stat_total_delay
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
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TBL_STAT_TOTAL_DELAYDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Partial Public Class TBL_STAT_TOTAL_DELAYRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_STAT_TOTAL_DELAY As TBL_STAT_TOTAL_DELAYDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_STAT_TOTAL_DELAY = CType(Me.Table,TBL_STAT_TOTAL_DELAYDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idcmdclient() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY.idcmdclientColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idcmdclient' dans la table 'TBL_STAT_TOTAL_DELAY' est " & _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY.idcmdclientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idclient() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY.idclientColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idclient' dans la table 'TBL_STAT_TOTAL_DELAY' est DBNu" & _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY.idclientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idsite() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY.idsiteColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idsite' dans la table 'TBL_STAT_TOTAL_DELAY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY.idsiteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idlgncmdclient() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY.idlgncmdclientColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idlgncmdclient' dans la table 'TBL_STAT_TOTAL_DELAY' es" & _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY.idlgncmdclientColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property rang() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY.rangColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'rang' dans la table 'TBL_STAT_TOTAL_DELAY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY.rangColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CUSTOMER_CODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY.CUSTOMER_CODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CUSTOMER_CODE' dans la table 'TBL_STAT_TOTAL_DELAY' es" & _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY.CUSTOMER_CODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CUSTOMER_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY.CUSTOMER_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CUSTOMER_NAME' dans la table 'TBL_STAT_TOTAL_DELAY' es" & _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY.CUSTOMER_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _REQ_() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY._REQ_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REQ#' dans la table 'TBL_STAT_TOTAL_DELAY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY._REQ_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATE_REQ() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY.DATE_REQColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATE_REQ' dans la table 'TBL_STAT_TOTAL_DELAY' est DBNu" & _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY.DATE_REQColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CUST_ORDER_DATE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY.CUST_ORDER_DATEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CUST_ORDER_DATE' dans la table 'TBL_STAT_TOTAL_DELAY' e" & _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY.CUST_ORDER_DATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LATEST_ORDER_ACK_SENT_ON() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY.LATEST_ORDER_ACK_SENT_ONColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LATEST_ORDER_ACK_SENT_ON' dans la table 'TBL_STAT_TOTAL_D" & _ 
                            "ELAY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY.LATEST_ORDER_ACK_SENT_ONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIORITY() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY.PRIORITYColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIORITY' dans la table 'TBL_STAT_TOTAL_DELAY' est DBNu" & _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY.PRIORITYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY.PNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PN' dans la table 'TBL_STAT_TOTAL_DELAY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY.PNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTY() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY.QTYColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTY' dans la table 'TBL_STAT_TOTAL_DELAY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY.QTYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTY_SHIPPED() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY.QTY_SHIPPEDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTY_SHIPPED' dans la table 'TBL_STAT_TOTAL_DELAY' est DB" & _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY.QTY_SHIPPEDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LATEST_SHIPPING_DATE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY.LATEST_SHIPPING_DATEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LATEST_SHIPPING_DATE' dans la table 'TBL_STAT_TOTAL_DELA" & _ 
                            "Y' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY.LATEST_SHIPPING_DATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NB_OF_SHIPPING() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY.NB_OF_SHIPPINGColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NB_OF_SHIPPING' dans la table 'TBL_STAT_TOTAL_DELAY' est" & _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY.NB_OF_SHIPPINGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REQ_EXPECTED_LEADTIME() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY.REQ_EXPECTED_LEADTIMEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REQ_EXPECTED_LEADTIME' dans la table 'TBL_STAT_TOTAL_DELA" & _ 
                            "Y' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY.REQ_EXPECTED_LEADTIMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REAL_RECORDED_LEADTIME() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY.REAL_RECORDED_LEADTIMEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REAL_RECORDED_LEADTIME' dans la table 'TBL_STAT_TOTAL_DELA" & _ 
                            "Y' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY.REAL_RECORDED_LEADTIMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NBDAYS_OF_DELAY() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_TOTAL_DELAY.NBDAYS_OF_DELAYColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NBDAYS_OF_DELAY' dans la table 'TBL_STAT_TOTAL_DELAY' est" & _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_TOTAL_DELAY.NBDAYS_OF_DELAYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidcmdclientNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY.idcmdclientColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidcmdclientNull()
            Me(Me.tableTBL_STAT_TOTAL_DELAY.idcmdclientColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidclientNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY.idclientColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidclientNull()
            Me(Me.tableTBL_STAT_TOTAL_DELAY.idclientColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidsiteNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY.idsiteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidsiteNull()
            Me(Me.tableTBL_STAT_TOTAL_DELAY.idsiteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidlgncmdclientNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY.idlgncmdclientColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidlgncmdclientNull()
            Me(Me.tableTBL_STAT_TOTAL_DELAY.idlgncmdclientColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrangNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY.rangColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrangNull()
            Me(Me.tableTBL_STAT_TOTAL_DELAY.rangColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCUSTOMER_CODENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY.CUSTOMER_CODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCUSTOMER_CODENull()
            Me(Me.tableTBL_STAT_TOTAL_DELAY.CUSTOMER_CODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCUSTOMER_NAMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY.CUSTOMER_NAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCUSTOMER_NAMENull()
            Me(Me.tableTBL_STAT_TOTAL_DELAY.CUSTOMER_NAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_REQ_Null() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY._REQ_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_REQ_Null()
            Me(Me.tableTBL_STAT_TOTAL_DELAY._REQ_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATE_REQNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY.DATE_REQColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATE_REQNull()
            Me(Me.tableTBL_STAT_TOTAL_DELAY.DATE_REQColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCUST_ORDER_DATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY.CUST_ORDER_DATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCUST_ORDER_DATENull()
            Me(Me.tableTBL_STAT_TOTAL_DELAY.CUST_ORDER_DATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLATEST_ORDER_ACK_SENT_ONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY.LATEST_ORDER_ACK_SENT_ONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLATEST_ORDER_ACK_SENT_ONNull()
            Me(Me.tableTBL_STAT_TOTAL_DELAY.LATEST_ORDER_ACK_SENT_ONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIORITYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY.PRIORITYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIORITYNull()
            Me(Me.tableTBL_STAT_TOTAL_DELAY.PRIORITYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY.PNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPNNull()
            Me(Me.tableTBL_STAT_TOTAL_DELAY.PNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY.QTYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTYNull()
            Me(Me.tableTBL_STAT_TOTAL_DELAY.QTYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTY_SHIPPEDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY.QTY_SHIPPEDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTY_SHIPPEDNull()
            Me(Me.tableTBL_STAT_TOTAL_DELAY.QTY_SHIPPEDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLATEST_SHIPPING_DATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY.LATEST_SHIPPING_DATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLATEST_SHIPPING_DATENull()
            Me(Me.tableTBL_STAT_TOTAL_DELAY.LATEST_SHIPPING_DATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNB_OF_SHIPPINGNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY.NB_OF_SHIPPINGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNB_OF_SHIPPINGNull()
            Me(Me.tableTBL_STAT_TOTAL_DELAY.NB_OF_SHIPPINGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREQ_EXPECTED_LEADTIMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY.REQ_EXPECTED_LEADTIMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREQ_EXPECTED_LEADTIMENull()
            Me(Me.tableTBL_STAT_TOTAL_DELAY.REQ_EXPECTED_LEADTIMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREAL_RECORDED_LEADTIMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY.REAL_RECORDED_LEADTIMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREAL_RECORDED_LEADTIMENull()
            Me(Me.tableTBL_STAT_TOTAL_DELAY.REAL_RECORDED_LEADTIMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNBDAYS_OF_DELAYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_TOTAL_DELAY.NBDAYS_OF_DELAYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNBDAYS_OF_DELAYNull()
            Me(Me.tableTBL_STAT_TOTAL_DELAY.NBDAYS_OF_DELAYColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_STAT_TOTAL_DELAYRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_STAT_TOTAL_DELAYRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_STAT_TOTAL_DELAYRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_STAT_TOTAL_DELAYRow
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
