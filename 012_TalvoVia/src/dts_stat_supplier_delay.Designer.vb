Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dts_stat_supplier_delay"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dts_stat_supplier_delay
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_lgncmdfour_delay As TBL_lgncmdfour_delayDataTable
    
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
            If (Not (ds.Tables("TBL_lgncmdfour_delay")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_lgncmdfour_delayDataTable(ds.Tables("TBL_lgncmdfour_delay")))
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
    Public ReadOnly Property TBL_lgncmdfour_delay() As TBL_lgncmdfour_delayDataTable
        Get
            Return Me.tableTBL_lgncmdfour_delay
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
        Dim cln As dts_stat_supplier_delay = CType(MyBase.Clone,dts_stat_supplier_delay)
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
            If (Not (ds.Tables("TBL_lgncmdfour_delay")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_lgncmdfour_delayDataTable(ds.Tables("TBL_lgncmdfour_delay")))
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
        Me.tableTBL_lgncmdfour_delay = CType(MyBase.Tables("TBL_lgncmdfour_delay"),TBL_lgncmdfour_delayDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_lgncmdfour_delay) Is Nothing) Then
                Me.tableTBL_lgncmdfour_delay.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dts_stat_supplier_delay"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_lgncmdfour_delay = New TBL_lgncmdfour_delayDataTable()
        MyBase.Tables.Add(Me.tableTBL_lgncmdfour_delay)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_lgncmdfour_delay() As Boolean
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
        Dim ds As dts_stat_supplier_delay = New dts_stat_supplier_delay()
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
    
    Public Delegate Sub TBL_lgncmdfour_delayRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_lgncmdfour_delayRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TBL_lgncmdfour_delayDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnidsite As Global.System.Data.DataColumn
        
        Private columnidcmdfour As Global.System.Data.DataColumn
        
        Private columnidfour As Global.System.Data.DataColumn
        
        Private columnidlgncmdfour As Global.System.Data.DataColumn
        
        Private columnrang As Global.System.Data.DataColumn
        
        Private columnidref As Global.System.Data.DataColumn
        
        Private columnVENDOR_CODE As Global.System.Data.DataColumn
        
        Private columnVENDOR_NAME As Global.System.Data.DataColumn
        
        Private _columnPO_ As Global.System.Data.DataColumn
        
        Private columnDATE_PO As Global.System.Data.DataColumn
        
        Private columnPRIORITY As Global.System.Data.DataColumn
        
        Private columnDATE_PO_SENT As Global.System.Data.DataColumn
        
        Private columnDATE_PO_ACKNOWLEDGEMENT As Global.System.Data.DataColumn
        
        Private columnPN As Global.System.Data.DataColumn
        
        Private columnUOM As Global.System.Data.DataColumn
        
        Private columnQTY_ORDERED As Global.System.Data.DataColumn
        
        Private columnQTY_RECEIVED As Global.System.Data.DataColumn
        
        Private columnDATE_PHYSIC_RECEIPT As Global.System.Data.DataColumn
        
        Private columnPO_EXPEXTED_LEADTIME As Global.System.Data.DataColumn
        
        Private columnREAL_RECORDED_LEADTIME As Global.System.Data.DataColumn
        
        Private columnNBDAYS_OF_DELAY As Global.System.Data.DataColumn
        
        Private columnid As Global.System.Data.DataColumn
        
        Private columnDELAY_JUSTIFIED As Global.System.Data.DataColumn
        
        Private columnCOMMENT As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_lgncmdfour_delay"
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
        Public ReadOnly Property idsiteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidsite
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idcmdfourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidcmdfour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idfourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidfour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idlgncmdfourColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidlgncmdfour
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property rangColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrang
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property idrefColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnidref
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
        Public ReadOnly Property PRIORITYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIORITY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATE_PO_SENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATE_PO_SENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATE_PO_ACKNOWLEDGEMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATE_PO_ACKNOWLEDGEMENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTY_ORDEREDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTY_ORDERED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTY_RECEIVEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTY_RECEIVED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATE_PHYSIC_RECEIPTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATE_PHYSIC_RECEIPT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PO_EXPEXTED_LEADTIMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPO_EXPEXTED_LEADTIME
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
        Public ReadOnly Property idColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DELAY_JUSTIFIEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDELAY_JUSTIFIED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COMMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMMENT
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_lgncmdfour_delayRow
            Get
                Return CType(Me.Rows(index),TBL_lgncmdfour_delayRow)
            End Get
        End Property
        
        Public Event TBL_lgncmdfour_delayRowChanging As TBL_lgncmdfour_delayRowChangeEventHandler
        
        Public Event TBL_lgncmdfour_delayRowChanged As TBL_lgncmdfour_delayRowChangeEventHandler
        
        Public Event TBL_lgncmdfour_delayRowDeleting As TBL_lgncmdfour_delayRowChangeEventHandler
        
        Public Event TBL_lgncmdfour_delayRowDeleted As TBL_lgncmdfour_delayRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_lgncmdfour_delayRow(ByVal row As TBL_lgncmdfour_delayRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_lgncmdfour_delayRow(ByVal idsite As Integer, ByVal idcmdfour As Integer, ByVal idfour As Integer, ByVal idlgncmdfour As Integer, ByVal rang As Integer, ByVal idref As Integer, ByVal VENDOR_CODE As String, ByVal VENDOR_NAME As String, ByVal _PO_ As String, ByVal DATE_PO As Date, ByVal PRIORITY As String, ByVal DATE_PO_SENT As Date, ByVal DATE_PO_ACKNOWLEDGEMENT As Date, ByVal PN As String, ByVal UOM As String, ByVal QTY_ORDERED As Decimal, ByVal QTY_RECEIVED As Decimal, ByVal DATE_PHYSIC_RECEIPT As Date, ByVal PO_EXPEXTED_LEADTIME As Integer, ByVal REAL_RECORDED_LEADTIME As Integer, ByVal NBDAYS_OF_DELAY As Integer, ByVal id As Integer, ByVal DELAY_JUSTIFIED As Boolean, ByVal COMMENT As String) As TBL_lgncmdfour_delayRow
            Dim rowTBL_lgncmdfour_delayRow As TBL_lgncmdfour_delayRow = CType(Me.NewRow,TBL_lgncmdfour_delayRow)
            Dim columnValuesArray() As Object = New Object() {idsite, idcmdfour, idfour, idlgncmdfour, rang, idref, VENDOR_CODE, VENDOR_NAME, _PO_, DATE_PO, PRIORITY, DATE_PO_SENT, DATE_PO_ACKNOWLEDGEMENT, PN, UOM, QTY_ORDERED, QTY_RECEIVED, DATE_PHYSIC_RECEIPT, PO_EXPEXTED_LEADTIME, REAL_RECORDED_LEADTIME, NBDAYS_OF_DELAY, id, DELAY_JUSTIFIED, COMMENT}
            rowTBL_lgncmdfour_delayRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_lgncmdfour_delayRow)
            Return rowTBL_lgncmdfour_delayRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_lgncmdfour_delayDataTable = CType(MyBase.Clone,TBL_lgncmdfour_delayDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_lgncmdfour_delayDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnidsite = MyBase.Columns("idsite")
            Me.columnidcmdfour = MyBase.Columns("idcmdfour")
            Me.columnidfour = MyBase.Columns("idfour")
            Me.columnidlgncmdfour = MyBase.Columns("idlgncmdfour")
            Me.columnrang = MyBase.Columns("rang")
            Me.columnidref = MyBase.Columns("idref")
            Me.columnVENDOR_CODE = MyBase.Columns("VENDOR_CODE")
            Me.columnVENDOR_NAME = MyBase.Columns("VENDOR_NAME")
            Me._columnPO_ = MyBase.Columns("PO#")
            Me.columnDATE_PO = MyBase.Columns("DATE_PO")
            Me.columnPRIORITY = MyBase.Columns("PRIORITY")
            Me.columnDATE_PO_SENT = MyBase.Columns("DATE_PO_SENT")
            Me.columnDATE_PO_ACKNOWLEDGEMENT = MyBase.Columns("DATE_PO_ACKNOWLEDGEMENT")
            Me.columnPN = MyBase.Columns("PN")
            Me.columnUOM = MyBase.Columns("UOM")
            Me.columnQTY_ORDERED = MyBase.Columns("QTY_ORDERED")
            Me.columnQTY_RECEIVED = MyBase.Columns("QTY_RECEIVED")
            Me.columnDATE_PHYSIC_RECEIPT = MyBase.Columns("DATE_PHYSIC_RECEIPT")
            Me.columnPO_EXPEXTED_LEADTIME = MyBase.Columns("PO_EXPEXTED_LEADTIME")
            Me.columnREAL_RECORDED_LEADTIME = MyBase.Columns("REAL_RECORDED_LEADTIME")
            Me.columnNBDAYS_OF_DELAY = MyBase.Columns("NBDAYS_OF_DELAY")
            Me.columnid = MyBase.Columns("id")
            Me.columnDELAY_JUSTIFIED = MyBase.Columns("DELAY_JUSTIFIED")
            Me.columnCOMMENT = MyBase.Columns("COMMENT")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnidsite = New Global.System.Data.DataColumn("idsite", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidsite)
            Me.columnidcmdfour = New Global.System.Data.DataColumn("idcmdfour", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidcmdfour)
            Me.columnidfour = New Global.System.Data.DataColumn("idfour", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidfour)
            Me.columnidlgncmdfour = New Global.System.Data.DataColumn("idlgncmdfour", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidlgncmdfour)
            Me.columnrang = New Global.System.Data.DataColumn("rang", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrang)
            Me.columnidref = New Global.System.Data.DataColumn("idref", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnidref)
            Me.columnVENDOR_CODE = New Global.System.Data.DataColumn("VENDOR_CODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVENDOR_CODE)
            Me.columnVENDOR_NAME = New Global.System.Data.DataColumn("VENDOR_NAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVENDOR_NAME)
            Me._columnPO_ = New Global.System.Data.DataColumn("PO#", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me._columnPO_.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnPO_")
            Me._columnPO_.ExtendedProperties.Add("Generator_UserColumnName", "PO#")
            MyBase.Columns.Add(Me._columnPO_)
            Me.columnDATE_PO = New Global.System.Data.DataColumn("DATE_PO", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATE_PO)
            Me.columnPRIORITY = New Global.System.Data.DataColumn("PRIORITY", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIORITY)
            Me.columnDATE_PO_SENT = New Global.System.Data.DataColumn("DATE_PO_SENT", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATE_PO_SENT)
            Me.columnDATE_PO_ACKNOWLEDGEMENT = New Global.System.Data.DataColumn("DATE_PO_ACKNOWLEDGEMENT", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATE_PO_ACKNOWLEDGEMENT)
            Me.columnPN = New Global.System.Data.DataColumn("PN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPN)
            Me.columnUOM = New Global.System.Data.DataColumn("UOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUOM)
            Me.columnQTY_ORDERED = New Global.System.Data.DataColumn("QTY_ORDERED", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTY_ORDERED)
            Me.columnQTY_RECEIVED = New Global.System.Data.DataColumn("QTY_RECEIVED", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTY_RECEIVED)
            Me.columnDATE_PHYSIC_RECEIPT = New Global.System.Data.DataColumn("DATE_PHYSIC_RECEIPT", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATE_PHYSIC_RECEIPT)
            Me.columnPO_EXPEXTED_LEADTIME = New Global.System.Data.DataColumn("PO_EXPEXTED_LEADTIME", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPO_EXPEXTED_LEADTIME)
            Me.columnREAL_RECORDED_LEADTIME = New Global.System.Data.DataColumn("REAL_RECORDED_LEADTIME", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREAL_RECORDED_LEADTIME)
            Me.columnNBDAYS_OF_DELAY = New Global.System.Data.DataColumn("NBDAYS_OF_DELAY", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNBDAYS_OF_DELAY)
            Me.columnid = New Global.System.Data.DataColumn("id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid)
            Me.columnDELAY_JUSTIFIED = New Global.System.Data.DataColumn("DELAY_JUSTIFIED", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDELAY_JUSTIFIED)
            Me.columnCOMMENT = New Global.System.Data.DataColumn("COMMENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMMENT)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_lgncmdfour_delayRow() As TBL_lgncmdfour_delayRow
            Return CType(Me.NewRow,TBL_lgncmdfour_delayRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_lgncmdfour_delayRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_lgncmdfour_delayRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_lgncmdfour_delayRowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_lgncmdfour_delayRowChanged(Me, New TBL_lgncmdfour_delayRowChangeEvent(CType(e.Row,TBL_lgncmdfour_delayRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_lgncmdfour_delayRowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_lgncmdfour_delayRowChanging(Me, New TBL_lgncmdfour_delayRowChangeEvent(CType(e.Row,TBL_lgncmdfour_delayRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_lgncmdfour_delayRowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_lgncmdfour_delayRowDeleted(Me, New TBL_lgncmdfour_delayRowChangeEvent(CType(e.Row,TBL_lgncmdfour_delayRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_lgncmdfour_delayRowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_lgncmdfour_delayRowDeleting(Me, New TBL_lgncmdfour_delayRowChangeEvent(CType(e.Row,TBL_lgncmdfour_delayRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_lgncmdfour_delayRow(ByVal row As TBL_lgncmdfour_delayRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dts_stat_supplier_delay = New dts_stat_supplier_delay()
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
            attribute2.FixedValue = "TBL_lgncmdfour_delayDataTable"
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
    Partial Public Class TBL_lgncmdfour_delayRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_lgncmdfour_delay As TBL_lgncmdfour_delayDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_lgncmdfour_delay = CType(Me.Table,TBL_lgncmdfour_delayDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idsite() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.idsiteColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idsite' dans la table 'TBL_lgncmdfour_delay' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.idsiteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idcmdfour() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.idcmdfourColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idcmdfour' dans la table 'TBL_lgncmdfour_delay' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.idcmdfourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idfour() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.idfourColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idfour' dans la table 'TBL_lgncmdfour_delay' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.idfourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idlgncmdfour() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.idlgncmdfourColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idlgncmdfour' dans la table 'TBL_lgncmdfour_delay'"& _ 
                            " est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.idlgncmdfourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property rang() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.rangColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'rang' dans la table 'TBL_lgncmdfour_delay' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.rangColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property idref() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.idrefColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'idref' dans la table 'TBL_lgncmdfour_delay' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.idrefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDOR_CODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.VENDOR_CODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'VENDOR_CODE' dans la table 'TBL_lgncmdfour_delay' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.VENDOR_CODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDOR_NAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.VENDOR_NAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'VENDOR_NAME' dans la table 'TBL_lgncmdfour_delay' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.VENDOR_NAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _PO_() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay._PO_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PO#' dans la table 'TBL_lgncmdfour_delay' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay._PO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATE_PO() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.DATE_POColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATE_PO' dans la table 'TBL_lgncmdfour_delay' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.DATE_POColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIORITY() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.PRIORITYColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIORITY' dans la table 'TBL_lgncmdfour_delay' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.PRIORITYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATE_PO_SENT() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.DATE_PO_SENTColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATE_PO_SENT' dans la table 'TBL_lgncmdfour_delay' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.DATE_PO_SENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATE_PO_ACKNOWLEDGEMENT() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.DATE_PO_ACKNOWLEDGEMENTColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATE_PO_ACKNOWLEDGEMENT' dans la table 'TBL_lgncmdfo"& _ 
                            "ur_delay' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.DATE_PO_ACKNOWLEDGEMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.PNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PN' dans la table 'TBL_lgncmdfour_delay' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.PNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UOM() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.UOMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'UOM' dans la table 'TBL_lgncmdfour_delay' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.UOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTY_ORDERED() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.QTY_ORDEREDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTY_ORDERED' dans la table 'TBL_lgncmdfour_delay' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.QTY_ORDEREDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTY_RECEIVED() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.QTY_RECEIVEDColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTY_RECEIVED' dans la table 'TBL_lgncmdfour_delay' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.QTY_RECEIVEDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATE_PHYSIC_RECEIPT() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.DATE_PHYSIC_RECEIPTColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATE_PHYSIC_RECEIPT' dans la table 'TBL_lgncmdfour_d"& _ 
                            "elay' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.DATE_PHYSIC_RECEIPTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PO_EXPEXTED_LEADTIME() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.PO_EXPEXTED_LEADTIMEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PO_EXPEXTED_LEADTIME' dans la table 'TBL_lgncmdfour_"& _ 
                            "delay' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.PO_EXPEXTED_LEADTIMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REAL_RECORDED_LEADTIME() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.REAL_RECORDED_LEADTIMEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REAL_RECORDED_LEADTIME' dans la table 'TBL_lgncmdfou"& _ 
                            "r_delay' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.REAL_RECORDED_LEADTIMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NBDAYS_OF_DELAY() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.NBDAYS_OF_DELAYColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NBDAYS_OF_DELAY' dans la table 'TBL_lgncmdfour_dela"& _ 
                            "y' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.NBDAYS_OF_DELAYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id' dans la table 'TBL_lgncmdfour_delay' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DELAY_JUSTIFIED() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.DELAY_JUSTIFIEDColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DELAY_JUSTIFIED' dans la table 'TBL_lgncmdfour_delay"& _ 
                            "' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.DELAY_JUSTIFIEDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMMENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_lgncmdfour_delay.COMMENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMMENT' dans la table 'TBL_lgncmdfour_delay' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_lgncmdfour_delay.COMMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidsiteNull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.idsiteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidsiteNull()
            Me(Me.tableTBL_lgncmdfour_delay.idsiteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidcmdfourNull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.idcmdfourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidcmdfourNull()
            Me(Me.tableTBL_lgncmdfour_delay.idcmdfourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidfourNull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.idfourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidfourNull()
            Me(Me.tableTBL_lgncmdfour_delay.idfourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidlgncmdfourNull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.idlgncmdfourColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidlgncmdfourNull()
            Me(Me.tableTBL_lgncmdfour_delay.idlgncmdfourColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrangNull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.rangColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrangNull()
            Me(Me.tableTBL_lgncmdfour_delay.rangColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidrefNull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.idrefColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidrefNull()
            Me(Me.tableTBL_lgncmdfour_delay.idrefColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDOR_CODENull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.VENDOR_CODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDOR_CODENull()
            Me(Me.tableTBL_lgncmdfour_delay.VENDOR_CODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDOR_NAMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.VENDOR_NAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDOR_NAMENull()
            Me(Me.tableTBL_lgncmdfour_delay.VENDOR_NAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_PO_Null() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay._PO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_PO_Null()
            Me(Me.tableTBL_lgncmdfour_delay._PO_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATE_PONull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.DATE_POColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATE_PONull()
            Me(Me.tableTBL_lgncmdfour_delay.DATE_POColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIORITYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.PRIORITYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIORITYNull()
            Me(Me.tableTBL_lgncmdfour_delay.PRIORITYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATE_PO_SENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.DATE_PO_SENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATE_PO_SENTNull()
            Me(Me.tableTBL_lgncmdfour_delay.DATE_PO_SENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATE_PO_ACKNOWLEDGEMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.DATE_PO_ACKNOWLEDGEMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATE_PO_ACKNOWLEDGEMENTNull()
            Me(Me.tableTBL_lgncmdfour_delay.DATE_PO_ACKNOWLEDGEMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.PNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPNNull()
            Me(Me.tableTBL_lgncmdfour_delay.PNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUOMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.UOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUOMNull()
            Me(Me.tableTBL_lgncmdfour_delay.UOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTY_ORDEREDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.QTY_ORDEREDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTY_ORDEREDNull()
            Me(Me.tableTBL_lgncmdfour_delay.QTY_ORDEREDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTY_RECEIVEDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.QTY_RECEIVEDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTY_RECEIVEDNull()
            Me(Me.tableTBL_lgncmdfour_delay.QTY_RECEIVEDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATE_PHYSIC_RECEIPTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.DATE_PHYSIC_RECEIPTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATE_PHYSIC_RECEIPTNull()
            Me(Me.tableTBL_lgncmdfour_delay.DATE_PHYSIC_RECEIPTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPO_EXPEXTED_LEADTIMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.PO_EXPEXTED_LEADTIMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPO_EXPEXTED_LEADTIMENull()
            Me(Me.tableTBL_lgncmdfour_delay.PO_EXPEXTED_LEADTIMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREAL_RECORDED_LEADTIMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.REAL_RECORDED_LEADTIMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREAL_RECORDED_LEADTIMENull()
            Me(Me.tableTBL_lgncmdfour_delay.REAL_RECORDED_LEADTIMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNBDAYS_OF_DELAYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.NBDAYS_OF_DELAYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNBDAYS_OF_DELAYNull()
            Me(Me.tableTBL_lgncmdfour_delay.NBDAYS_OF_DELAYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsidNull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetidNull()
            Me(Me.tableTBL_lgncmdfour_delay.idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDELAY_JUSTIFIEDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.DELAY_JUSTIFIEDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDELAY_JUSTIFIEDNull()
            Me(Me.tableTBL_lgncmdfour_delay.DELAY_JUSTIFIEDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_lgncmdfour_delay.COMMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMMENTNull()
            Me(Me.tableTBL_lgncmdfour_delay.COMMENTColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_lgncmdfour_delayRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_lgncmdfour_delayRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_lgncmdfour_delayRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_lgncmdfour_delayRow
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
