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
 Global.System.Xml.Serialization.XmlRootAttribute("DTS_Stat_Reappro"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class DTS_Stat_Reappro
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_STAT_REAPPRO As TBL_STAT_REAPPRODataTable
    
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
            If (Not (ds.Tables("TBL_STAT_REAPPRO")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_STAT_REAPPRODataTable(ds.Tables("TBL_STAT_REAPPRO")))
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
    Public ReadOnly Property TBL_STAT_REAPPRO() As TBL_STAT_REAPPRODataTable
        Get
            Return Me.tableTBL_STAT_REAPPRO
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
        Dim cln As DTS_Stat_Reappro = CType(MyBase.Clone,DTS_Stat_Reappro)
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
            If (Not (ds.Tables("TBL_STAT_REAPPRO")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_STAT_REAPPRODataTable(ds.Tables("TBL_STAT_REAPPRO")))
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
        Me.tableTBL_STAT_REAPPRO = CType(MyBase.Tables("TBL_STAT_REAPPRO"),TBL_STAT_REAPPRODataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_STAT_REAPPRO) Is Nothing) Then
                Me.tableTBL_STAT_REAPPRO.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DTS_Stat_Reappro"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_STAT_REAPPRO = New TBL_STAT_REAPPRODataTable()
        MyBase.Tables.Add(Me.tableTBL_STAT_REAPPRO)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_STAT_REAPPRO() As Boolean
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
        Dim ds As DTS_Stat_Reappro = New DTS_Stat_Reappro()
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
    
    Public Delegate Sub TBL_STAT_REAPPRORowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_STAT_REAPPRORowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TBL_STAT_REAPPRODataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnIDREF As Global.System.Data.DataColumn
        
        Private columnPN As Global.System.Data.DataColumn
        
        Private columnPN_DESCRIPTION As Global.System.Data.DataColumn
        
        Private columnQTESORTIE As Global.System.Data.DataColumn
        
        Private columnQTESTOCK As Global.System.Data.DataColumn
        
        Private columnQTESTOCKDISPO As Global.System.Data.DataColumn
        
        Private columnQTECOMMANDE As Global.System.Data.DataColumn
        
        Private columnQTECOMMANDEDISPO As Global.System.Data.DataColumn
        
        Private columnQTEPRECOMMANDE As Global.System.Data.DataColumn
        
        Private columnQTEPRECOMMANDEDISPO As Global.System.Data.DataColumn
        
        Private columnQTEMIN As Global.System.Data.DataColumn
        
        Private columnQTEMAXI As Global.System.Data.DataColumn
        
        Private columnQTEREAPPRO As Global.System.Data.DataColumn
        
        Private columnUOM As Global.System.Data.DataColumn
        
        Private columnNBCOMMANDES As Global.System.Data.DataColumn
        
        Private columnSELLUNITPRICE As Global.System.Data.DataColumn
        
        Private columnVOLUMEBUDGETAIRESORTIES As Global.System.Data.DataColumn
        
        Private columnIDLASTVENDOR As Global.System.Data.DataColumn
        
        Private columnLASTPURCHASEPRICE As Global.System.Data.DataColumn
        
        Private columnLASTLEADTIME As Global.System.Data.DataColumn
        
        Private columnQTETOTALEDISPO As Global.System.Data.DataColumn
        
        Private columnQTEACOMMANDER As Global.System.Data.DataColumn
        
        Private columnLASTVENDOR As Global.System.Data.DataColumn
        
        Private columnPRIORITY As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_STAT_REAPPRO"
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
        Public ReadOnly Property IDREFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDREF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PN_DESCRIPTIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPN_DESCRIPTION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTESORTIEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTESORTIE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTESTOCKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTESTOCK
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTESTOCKDISPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTESTOCKDISPO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTECOMMANDEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTECOMMANDE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTECOMMANDEDISPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTECOMMANDEDISPO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTEPRECOMMANDEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTEPRECOMMANDE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTEPRECOMMANDEDISPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTEPRECOMMANDEDISPO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTEMINColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTEMIN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTEMAXIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTEMAXI
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTEREAPPROColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTEREAPPRO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NBCOMMANDESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNBCOMMANDES
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SELLUNITPRICEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSELLUNITPRICE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VOLUMEBUDGETAIRESORTIESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVOLUMEBUDGETAIRESORTIES
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDLASTVENDORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDLASTVENDOR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LASTPURCHASEPRICEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLASTPURCHASEPRICE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LASTLEADTIMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLASTLEADTIME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTETOTALEDISPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTETOTALEDISPO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTEACOMMANDERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTEACOMMANDER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LASTVENDORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLASTVENDOR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRIORITYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIORITY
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_STAT_REAPPRORow
            Get
                Return CType(Me.Rows(index),TBL_STAT_REAPPRORow)
            End Get
        End Property
        
        Public Event TBL_STAT_REAPPRORowChanging As TBL_STAT_REAPPRORowChangeEventHandler
        
        Public Event TBL_STAT_REAPPRORowChanged As TBL_STAT_REAPPRORowChangeEventHandler
        
        Public Event TBL_STAT_REAPPRORowDeleting As TBL_STAT_REAPPRORowChangeEventHandler
        
        Public Event TBL_STAT_REAPPRORowDeleted As TBL_STAT_REAPPRORowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_STAT_REAPPRORow(ByVal row As TBL_STAT_REAPPRORow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_STAT_REAPPRORow( _
                    ByVal IDREF As Integer,  _
                    ByVal PN As String,  _
                    ByVal PN_DESCRIPTION As String,  _
                    ByVal QTESORTIE As Decimal,  _
                    ByVal QTESTOCK As Decimal,  _
                    ByVal QTESTOCKDISPO As Decimal,  _
                    ByVal QTECOMMANDE As Decimal,  _
                    ByVal QTECOMMANDEDISPO As Decimal,  _
                    ByVal QTEPRECOMMANDE As Decimal,  _
                    ByVal QTEPRECOMMANDEDISPO As Decimal,  _
                    ByVal QTEMIN As Decimal,  _
                    ByVal QTEMAXI As Decimal,  _
                    ByVal QTEREAPPRO As Decimal,  _
                    ByVal UOM As String,  _
                    ByVal NBCOMMANDES As Integer,  _
                    ByVal SELLUNITPRICE As Decimal,  _
                    ByVal VOLUMEBUDGETAIRESORTIES As Decimal,  _
                    ByVal IDLASTVENDOR As Integer,  _
                    ByVal LASTPURCHASEPRICE As Decimal,  _
                    ByVal LASTLEADTIME As Integer,  _
                    ByVal QTETOTALEDISPO As Decimal,  _
                    ByVal QTEACOMMANDER As Integer,  _
                    ByVal LASTVENDOR As String,  _
                    ByVal PRIORITY As Double) As TBL_STAT_REAPPRORow
            Dim rowTBL_STAT_REAPPRORow As TBL_STAT_REAPPRORow = CType(Me.NewRow,TBL_STAT_REAPPRORow)
            Dim columnValuesArray() As Object = New Object() {IDREF, PN, PN_DESCRIPTION, QTESORTIE, QTESTOCK, QTESTOCKDISPO, QTECOMMANDE, QTECOMMANDEDISPO, QTEPRECOMMANDE, QTEPRECOMMANDEDISPO, QTEMIN, QTEMAXI, QTEREAPPRO, UOM, NBCOMMANDES, SELLUNITPRICE, VOLUMEBUDGETAIRESORTIES, IDLASTVENDOR, LASTPURCHASEPRICE, LASTLEADTIME, QTETOTALEDISPO, QTEACOMMANDER, LASTVENDOR, PRIORITY}
            rowTBL_STAT_REAPPRORow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_STAT_REAPPRORow)
            Return rowTBL_STAT_REAPPRORow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_STAT_REAPPRODataTable = CType(MyBase.Clone,TBL_STAT_REAPPRODataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_STAT_REAPPRODataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIDREF = MyBase.Columns("IDREF")
            Me.columnPN = MyBase.Columns("PN")
            Me.columnPN_DESCRIPTION = MyBase.Columns("PN_DESCRIPTION")
            Me.columnQTESORTIE = MyBase.Columns("QTESORTIE")
            Me.columnQTESTOCK = MyBase.Columns("QTESTOCK")
            Me.columnQTESTOCKDISPO = MyBase.Columns("QTESTOCKDISPO")
            Me.columnQTECOMMANDE = MyBase.Columns("QTECOMMANDE")
            Me.columnQTECOMMANDEDISPO = MyBase.Columns("QTECOMMANDEDISPO")
            Me.columnQTEPRECOMMANDE = MyBase.Columns("QTEPRECOMMANDE")
            Me.columnQTEPRECOMMANDEDISPO = MyBase.Columns("QTEPRECOMMANDEDISPO")
            Me.columnQTEMIN = MyBase.Columns("QTEMIN")
            Me.columnQTEMAXI = MyBase.Columns("QTEMAXI")
            Me.columnQTEREAPPRO = MyBase.Columns("QTEREAPPRO")
            Me.columnUOM = MyBase.Columns("UOM")
            Me.columnNBCOMMANDES = MyBase.Columns("NBCOMMANDES")
            Me.columnSELLUNITPRICE = MyBase.Columns("SELLUNITPRICE")
            Me.columnVOLUMEBUDGETAIRESORTIES = MyBase.Columns("VOLUMEBUDGETAIRESORTIES")
            Me.columnIDLASTVENDOR = MyBase.Columns("IDLASTVENDOR")
            Me.columnLASTPURCHASEPRICE = MyBase.Columns("LASTPURCHASEPRICE")
            Me.columnLASTLEADTIME = MyBase.Columns("LASTLEADTIME")
            Me.columnQTETOTALEDISPO = MyBase.Columns("QTETOTALEDISPO")
            Me.columnQTEACOMMANDER = MyBase.Columns("QTEACOMMANDER")
            Me.columnLASTVENDOR = MyBase.Columns("LASTVENDOR")
            Me.columnPRIORITY = MyBase.Columns("PRIORITY")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIDREF = New Global.System.Data.DataColumn("IDREF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDREF)
            Me.columnPN = New Global.System.Data.DataColumn("PN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPN)
            Me.columnPN_DESCRIPTION = New Global.System.Data.DataColumn("PN_DESCRIPTION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPN_DESCRIPTION)
            Me.columnQTESORTIE = New Global.System.Data.DataColumn("QTESORTIE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTESORTIE)
            Me.columnQTESTOCK = New Global.System.Data.DataColumn("QTESTOCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTESTOCK)
            Me.columnQTESTOCKDISPO = New Global.System.Data.DataColumn("QTESTOCKDISPO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTESTOCKDISPO)
            Me.columnQTECOMMANDE = New Global.System.Data.DataColumn("QTECOMMANDE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTECOMMANDE)
            Me.columnQTECOMMANDEDISPO = New Global.System.Data.DataColumn("QTECOMMANDEDISPO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTECOMMANDEDISPO)
            Me.columnQTEPRECOMMANDE = New Global.System.Data.DataColumn("QTEPRECOMMANDE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTEPRECOMMANDE)
            Me.columnQTEPRECOMMANDEDISPO = New Global.System.Data.DataColumn("QTEPRECOMMANDEDISPO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTEPRECOMMANDEDISPO)
            Me.columnQTEMIN = New Global.System.Data.DataColumn("QTEMIN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTEMIN)
            Me.columnQTEMAXI = New Global.System.Data.DataColumn("QTEMAXI", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTEMAXI)
            Me.columnQTEREAPPRO = New Global.System.Data.DataColumn("QTEREAPPRO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTEREAPPRO)
            Me.columnUOM = New Global.System.Data.DataColumn("UOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUOM)
            Me.columnNBCOMMANDES = New Global.System.Data.DataColumn("NBCOMMANDES", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNBCOMMANDES)
            Me.columnSELLUNITPRICE = New Global.System.Data.DataColumn("SELLUNITPRICE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSELLUNITPRICE)
            Me.columnVOLUMEBUDGETAIRESORTIES = New Global.System.Data.DataColumn("VOLUMEBUDGETAIRESORTIES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVOLUMEBUDGETAIRESORTIES)
            Me.columnIDLASTVENDOR = New Global.System.Data.DataColumn("IDLASTVENDOR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDLASTVENDOR)
            Me.columnLASTPURCHASEPRICE = New Global.System.Data.DataColumn("LASTPURCHASEPRICE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLASTPURCHASEPRICE)
            Me.columnLASTLEADTIME = New Global.System.Data.DataColumn("LASTLEADTIME", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLASTLEADTIME)
            Me.columnQTETOTALEDISPO = New Global.System.Data.DataColumn("QTETOTALEDISPO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTETOTALEDISPO)
            Me.columnQTEACOMMANDER = New Global.System.Data.DataColumn("QTEACOMMANDER", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTEACOMMANDER)
            Me.columnLASTVENDOR = New Global.System.Data.DataColumn("LASTVENDOR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLASTVENDOR)
            Me.columnPRIORITY = New Global.System.Data.DataColumn("PRIORITY", GetType(Double), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIORITY)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_STAT_REAPPRORow() As TBL_STAT_REAPPRORow
            Return CType(Me.NewRow,TBL_STAT_REAPPRORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_STAT_REAPPRORow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_STAT_REAPPRORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_STAT_REAPPRORowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_STAT_REAPPRORowChanged(Me, New TBL_STAT_REAPPRORowChangeEvent(CType(e.Row,TBL_STAT_REAPPRORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_STAT_REAPPRORowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_STAT_REAPPRORowChanging(Me, New TBL_STAT_REAPPRORowChangeEvent(CType(e.Row,TBL_STAT_REAPPRORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_STAT_REAPPRORowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_STAT_REAPPRORowDeleted(Me, New TBL_STAT_REAPPRORowChangeEvent(CType(e.Row,TBL_STAT_REAPPRORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_STAT_REAPPRORowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_STAT_REAPPRORowDeleting(Me, New TBL_STAT_REAPPRORowChangeEvent(CType(e.Row,TBL_STAT_REAPPRORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_STAT_REAPPRORow(ByVal row As TBL_STAT_REAPPRORow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_Stat_Reappro = New DTS_Stat_Reappro()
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
            attribute2.FixedValue = "TBL_STAT_REAPPRODataTable"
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
    Partial Public Class TBL_STAT_REAPPRORow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_STAT_REAPPRO As TBL_STAT_REAPPRODataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_STAT_REAPPRO = CType(Me.Table,TBL_STAT_REAPPRODataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDREF() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.IDREFColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDREF' dans la table 'TBL_STAT_REAPPRO' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.IDREFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.PNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PN' dans la table 'TBL_STAT_REAPPRO' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.PNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PN_DESCRIPTION() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.PN_DESCRIPTIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PN_DESCRIPTION' dans la table 'TBL_STAT_REAPPRO' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.PN_DESCRIPTIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTESORTIE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.QTESORTIEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTESORTIE' dans la table 'TBL_STAT_REAPPRO' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.QTESORTIEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTESTOCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.QTESTOCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTESTOCK' dans la table 'TBL_STAT_REAPPRO' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.QTESTOCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTESTOCKDISPO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.QTESTOCKDISPOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTESTOCKDISPO' dans la table 'TBL_STAT_REAPPRO' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.QTESTOCKDISPOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTECOMMANDE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.QTECOMMANDEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTECOMMANDE' dans la table 'TBL_STAT_REAPPRO' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.QTECOMMANDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTECOMMANDEDISPO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.QTECOMMANDEDISPOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTECOMMANDEDISPO' dans la table 'TBL_STAT_REAPPRO' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.QTECOMMANDEDISPOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTEPRECOMMANDE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.QTEPRECOMMANDEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTEPRECOMMANDE' dans la table 'TBL_STAT_REAPPRO' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.QTEPRECOMMANDEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTEPRECOMMANDEDISPO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.QTEPRECOMMANDEDISPOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTEPRECOMMANDEDISPO' dans la table 'TBL_STAT_REAPPRO' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.QTEPRECOMMANDEDISPOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTEMIN() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.QTEMINColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTEMIN' dans la table 'TBL_STAT_REAPPRO' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.QTEMINColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTEMAXI() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.QTEMAXIColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTEMAXI' dans la table 'TBL_STAT_REAPPRO' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.QTEMAXIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTEREAPPRO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.QTEREAPPROColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTEREAPPRO' dans la table 'TBL_STAT_REAPPRO' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.QTEREAPPROColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UOM() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.UOMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'UOM' dans la table 'TBL_STAT_REAPPRO' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.UOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NBCOMMANDES() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.NBCOMMANDESColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NBCOMMANDES' dans la table 'TBL_STAT_REAPPRO' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.NBCOMMANDESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SELLUNITPRICE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.SELLUNITPRICEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SELLUNITPRICE' dans la table 'TBL_STAT_REAPPRO' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.SELLUNITPRICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VOLUMEBUDGETAIRESORTIES() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.VOLUMEBUDGETAIRESORTIESColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'VOLUMEBUDGETAIRESORTIES' dans la table 'TBL_STAT_REAPPRO"& _ 
                            "' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.VOLUMEBUDGETAIRESORTIESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDLASTVENDOR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.IDLASTVENDORColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDLASTVENDOR' dans la table 'TBL_STAT_REAPPRO' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.IDLASTVENDORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LASTPURCHASEPRICE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.LASTPURCHASEPRICEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LASTPURCHASEPRICE' dans la table 'TBL_STAT_REAPPRO' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.LASTPURCHASEPRICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LASTLEADTIME() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.LASTLEADTIMEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LASTLEADTIME' dans la table 'TBL_STAT_REAPPRO' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.LASTLEADTIMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTETOTALEDISPO() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.QTETOTALEDISPOColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTETOTALEDISPO' dans la table 'TBL_STAT_REAPPRO' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.QTETOTALEDISPOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTEACOMMANDER() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.QTEACOMMANDERColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTEACOMMANDER' dans la table 'TBL_STAT_REAPPRO' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.QTEACOMMANDERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LASTVENDOR() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.LASTVENDORColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LASTVENDOR' dans la table 'TBL_STAT_REAPPRO' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.LASTVENDORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIORITY() As Double
            Get
                Try 
                    Return CType(Me(Me.tableTBL_STAT_REAPPRO.PRIORITYColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIORITY' dans la table 'TBL_STAT_REAPPRO' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_STAT_REAPPRO.PRIORITYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDREFNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.IDREFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDREFNull()
            Me(Me.tableTBL_STAT_REAPPRO.IDREFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.PNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPNNull()
            Me(Me.tableTBL_STAT_REAPPRO.PNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPN_DESCRIPTIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.PN_DESCRIPTIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPN_DESCRIPTIONNull()
            Me(Me.tableTBL_STAT_REAPPRO.PN_DESCRIPTIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTESORTIENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.QTESORTIEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTESORTIENull()
            Me(Me.tableTBL_STAT_REAPPRO.QTESORTIEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTESTOCKNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.QTESTOCKColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTESTOCKNull()
            Me(Me.tableTBL_STAT_REAPPRO.QTESTOCKColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTESTOCKDISPONull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.QTESTOCKDISPOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTESTOCKDISPONull()
            Me(Me.tableTBL_STAT_REAPPRO.QTESTOCKDISPOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTECOMMANDENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.QTECOMMANDEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTECOMMANDENull()
            Me(Me.tableTBL_STAT_REAPPRO.QTECOMMANDEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTECOMMANDEDISPONull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.QTECOMMANDEDISPOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTECOMMANDEDISPONull()
            Me(Me.tableTBL_STAT_REAPPRO.QTECOMMANDEDISPOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTEPRECOMMANDENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.QTEPRECOMMANDEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTEPRECOMMANDENull()
            Me(Me.tableTBL_STAT_REAPPRO.QTEPRECOMMANDEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTEPRECOMMANDEDISPONull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.QTEPRECOMMANDEDISPOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTEPRECOMMANDEDISPONull()
            Me(Me.tableTBL_STAT_REAPPRO.QTEPRECOMMANDEDISPOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTEMINNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.QTEMINColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTEMINNull()
            Me(Me.tableTBL_STAT_REAPPRO.QTEMINColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTEMAXINull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.QTEMAXIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTEMAXINull()
            Me(Me.tableTBL_STAT_REAPPRO.QTEMAXIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTEREAPPRONull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.QTEREAPPROColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTEREAPPRONull()
            Me(Me.tableTBL_STAT_REAPPRO.QTEREAPPROColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUOMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.UOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUOMNull()
            Me(Me.tableTBL_STAT_REAPPRO.UOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNBCOMMANDESNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.NBCOMMANDESColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNBCOMMANDESNull()
            Me(Me.tableTBL_STAT_REAPPRO.NBCOMMANDESColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSELLUNITPRICENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.SELLUNITPRICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSELLUNITPRICENull()
            Me(Me.tableTBL_STAT_REAPPRO.SELLUNITPRICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVOLUMEBUDGETAIRESORTIESNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.VOLUMEBUDGETAIRESORTIESColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVOLUMEBUDGETAIRESORTIESNull()
            Me(Me.tableTBL_STAT_REAPPRO.VOLUMEBUDGETAIRESORTIESColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDLASTVENDORNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.IDLASTVENDORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDLASTVENDORNull()
            Me(Me.tableTBL_STAT_REAPPRO.IDLASTVENDORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLASTPURCHASEPRICENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.LASTPURCHASEPRICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLASTPURCHASEPRICENull()
            Me(Me.tableTBL_STAT_REAPPRO.LASTPURCHASEPRICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLASTLEADTIMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.LASTLEADTIMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLASTLEADTIMENull()
            Me(Me.tableTBL_STAT_REAPPRO.LASTLEADTIMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTETOTALEDISPONull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.QTETOTALEDISPOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTETOTALEDISPONull()
            Me(Me.tableTBL_STAT_REAPPRO.QTETOTALEDISPOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTEACOMMANDERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.QTEACOMMANDERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTEACOMMANDERNull()
            Me(Me.tableTBL_STAT_REAPPRO.QTEACOMMANDERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLASTVENDORNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.LASTVENDORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLASTVENDORNull()
            Me(Me.tableTBL_STAT_REAPPRO.LASTVENDORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIORITYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_STAT_REAPPRO.PRIORITYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIORITYNull()
            Me(Me.tableTBL_STAT_REAPPRO.PRIORITYColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_STAT_REAPPRORowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_STAT_REAPPRORow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_STAT_REAPPRORow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_STAT_REAPPRORow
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
