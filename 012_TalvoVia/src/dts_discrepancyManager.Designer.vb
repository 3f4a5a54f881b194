'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dts_discrepancyManager"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dts_discrepancyManager
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_GET_DISCREPANCY As TBL_GET_DISCREPANCYDataTable
    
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
            If (Not (ds.Tables("TBL_GET_DISCREPANCY")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_GET_DISCREPANCYDataTable(ds.Tables("TBL_GET_DISCREPANCY")))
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
    Public ReadOnly Property TBL_GET_DISCREPANCY() As TBL_GET_DISCREPANCYDataTable
        Get
            Return Me.tableTBL_GET_DISCREPANCY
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
        Dim cln As dts_discrepancyManager = CType(MyBase.Clone,dts_discrepancyManager)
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
            If (Not (ds.Tables("TBL_GET_DISCREPANCY")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_GET_DISCREPANCYDataTable(ds.Tables("TBL_GET_DISCREPANCY")))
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
        Me.tableTBL_GET_DISCREPANCY = CType(MyBase.Tables("TBL_GET_DISCREPANCY"),TBL_GET_DISCREPANCYDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_GET_DISCREPANCY) Is Nothing) Then
                Me.tableTBL_GET_DISCREPANCY.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dts_discrepancyManager"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_GET_DISCREPANCY = New TBL_GET_DISCREPANCYDataTable
        MyBase.Tables.Add(Me.tableTBL_GET_DISCREPANCY)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_GET_DISCREPANCY() As Boolean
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
        Dim ds As dts_discrepancyManager = New dts_discrepancyManager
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
    
    Public Delegate Sub TBL_GET_DISCREPANCYRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_GET_DISCREPANCYRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TBL_GET_DISCREPANCYDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_GET_DISCREPANCYRow)
        
        Private columnIDDISCREPANCY As Global.System.Data.DataColumn
        
        Private columnIDREF As Global.System.Data.DataColumn
        
        Private columnIDCMDFOUR As Global.System.Data.DataColumn
        
        Private columnIDCMDCLIENT As Global.System.Data.DataColumn
        
        Private columnIDCLIENT As Global.System.Data.DataColumn
        
        Private columnIDFOUR As Global.System.Data.DataColumn
        
        Private columnIDSITE As Global.System.Data.DataColumn
        
        Private columnDISCREPANCY As Global.System.Data.DataColumn
        
        Private columndatediscrepancy As Global.System.Data.DataColumn
        
        Private columnpn As Global.System.Data.DataColumn
        
        Private columnQTE As Global.System.Data.DataColumn
        
        Private columnUOM As Global.System.Data.DataColumn
        
        Private columnCONDITION As Global.System.Data.DataColumn
        
        Private columncomdiscrepancy As Global.System.Data.DataColumn
        
        Private columndatelimite As Global.System.Data.DataColumn
        
        Private columnDATECORRECTION As Global.System.Data.DataColumn
        
        Private columnCOMCORRECTION As Global.System.Data.DataColumn
        
        Private columnOUVERTE As Global.System.Data.DataColumn
        
        Private columnVENDORCODE As Global.System.Data.DataColumn
        
        Private columnVENDORNAME As Global.System.Data.DataColumn
        
        Private columnCUSTOMERCODE As Global.System.Data.DataColumn
        
        Private columnCUSTOMERNAME As Global.System.Data.DataColumn
        
        Private columnSALES_AGENT As Global.System.Data.DataColumn
        
        Private columnIDLGNE As Global.System.Data.DataColumn
        
        Private columnREQ As Global.System.Data.DataColumn
        
        Private columnPO As Global.System.Data.DataColumn
        
        Private columnDATECLOTUREQUAL As Global.System.Data.DataColumn
        
        Private columnIDUSERQUAL As Global.System.Data.DataColumn
        
        Private columnCOMMENTQUAL As Global.System.Data.DataColumn
        
        Private columnUSERQUAL As Global.System.Data.DataColumn
        
        Private columnOUVERTEQUAL As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_GET_DISCREPANCY"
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
        Public ReadOnly Property IDDISCREPANCYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDISCREPANCY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDREFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDREF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCMDFOURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCMDFOUR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCMDCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCMDCLIENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCLIENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDFOURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDFOUR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDSITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDSITE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DISCREPANCYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDISCREPANCY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property datediscrepancyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndatediscrepancy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property pnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpn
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
        Public ReadOnly Property CONDITIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONDITION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property comdiscrepancyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncomdiscrepancy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property datelimiteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndatelimite
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATECORRECTIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATECORRECTION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COMCORRECTIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMCORRECTION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OUVERTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOUVERTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDORCODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDORCODE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VENDORNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVENDORNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CUSTOMERCODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUSTOMERCODE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CUSTOMERNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUSTOMERNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SALES_AGENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSALES_AGENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDLGNEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDLGNE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REQColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREQ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property POColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATECLOTUREQUALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATECLOTUREQUAL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDUSERQUALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDUSERQUAL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COMMENTQUALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMMENTQUAL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property USERQUALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSERQUAL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OUVERTEQUALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOUVERTEQUAL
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_GET_DISCREPANCYRow
            Get
                Return CType(Me.Rows(index),TBL_GET_DISCREPANCYRow)
            End Get
        End Property
        
        Public Event TBL_GET_DISCREPANCYRowChanging As TBL_GET_DISCREPANCYRowChangeEventHandler
        
        Public Event TBL_GET_DISCREPANCYRowChanged As TBL_GET_DISCREPANCYRowChangeEventHandler
        
        Public Event TBL_GET_DISCREPANCYRowDeleting As TBL_GET_DISCREPANCYRowChangeEventHandler
        
        Public Event TBL_GET_DISCREPANCYRowDeleted As TBL_GET_DISCREPANCYRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_GET_DISCREPANCYRow(ByVal row As TBL_GET_DISCREPANCYRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_GET_DISCREPANCYRow( _
                    ByVal IDDISCREPANCY As Integer,  _
                    ByVal IDREF As Integer,  _
                    ByVal IDCMDFOUR As Integer,  _
                    ByVal IDCMDCLIENT As Integer,  _
                    ByVal IDCLIENT As Integer,  _
                    ByVal IDFOUR As Integer,  _
                    ByVal IDSITE As Integer,  _
                    ByVal DISCREPANCY As String,  _
                    ByVal datediscrepancy As Date,  _
                    ByVal pn As String,  _
                    ByVal QTE As Decimal,  _
                    ByVal UOM As String,  _
                    ByVal CONDITION As String,  _
                    ByVal comdiscrepancy As String,  _
                    ByVal datelimite As Date,  _
                    ByVal DATECORRECTION As Date,  _
                    ByVal COMCORRECTION As String,  _
                    ByVal OUVERTE As Integer,  _
                    ByVal VENDORCODE As String,  _
                    ByVal VENDORNAME As String,  _
                    ByVal CUSTOMERCODE As String,  _
                    ByVal CUSTOMERNAME As String,  _
                    ByVal SALES_AGENT As String,  _
                    ByVal IDLGNE As Integer,  _
                    ByVal REQ As String,  _
                    ByVal PO As String,  _
                    ByVal DATECLOTUREQUAL As Date,  _
                    ByVal IDUSERQUAL As Integer,  _
                    ByVal COMMENTQUAL As String,  _
                    ByVal USERQUAL As String,  _
                    ByVal OUVERTEQUAL As Boolean) As TBL_GET_DISCREPANCYRow
            Dim rowTBL_GET_DISCREPANCYRow As TBL_GET_DISCREPANCYRow = CType(Me.NewRow,TBL_GET_DISCREPANCYRow)
            Dim columnValuesArray() As Object = New Object() {IDDISCREPANCY, IDREF, IDCMDFOUR, IDCMDCLIENT, IDCLIENT, IDFOUR, IDSITE, DISCREPANCY, datediscrepancy, pn, QTE, UOM, CONDITION, comdiscrepancy, datelimite, DATECORRECTION, COMCORRECTION, OUVERTE, VENDORCODE, VENDORNAME, CUSTOMERCODE, CUSTOMERNAME, SALES_AGENT, IDLGNE, REQ, PO, DATECLOTUREQUAL, IDUSERQUAL, COMMENTQUAL, USERQUAL, OUVERTEQUAL}
            rowTBL_GET_DISCREPANCYRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_GET_DISCREPANCYRow)
            Return rowTBL_GET_DISCREPANCYRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_GET_DISCREPANCYDataTable = CType(MyBase.Clone,TBL_GET_DISCREPANCYDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_GET_DISCREPANCYDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIDDISCREPANCY = MyBase.Columns("IDDISCREPANCY")
            Me.columnIDREF = MyBase.Columns("IDREF")
            Me.columnIDCMDFOUR = MyBase.Columns("IDCMDFOUR")
            Me.columnIDCMDCLIENT = MyBase.Columns("IDCMDCLIENT")
            Me.columnIDCLIENT = MyBase.Columns("IDCLIENT")
            Me.columnIDFOUR = MyBase.Columns("IDFOUR")
            Me.columnIDSITE = MyBase.Columns("IDSITE")
            Me.columnDISCREPANCY = MyBase.Columns("DISCREPANCY")
            Me.columndatediscrepancy = MyBase.Columns("datediscrepancy")
            Me.columnpn = MyBase.Columns("pn")
            Me.columnQTE = MyBase.Columns("QTE")
            Me.columnUOM = MyBase.Columns("UOM")
            Me.columnCONDITION = MyBase.Columns("CONDITION")
            Me.columncomdiscrepancy = MyBase.Columns("comdiscrepancy")
            Me.columndatelimite = MyBase.Columns("datelimite")
            Me.columnDATECORRECTION = MyBase.Columns("DATECORRECTION")
            Me.columnCOMCORRECTION = MyBase.Columns("COMCORRECTION")
            Me.columnOUVERTE = MyBase.Columns("OUVERTE")
            Me.columnVENDORCODE = MyBase.Columns("VENDORCODE")
            Me.columnVENDORNAME = MyBase.Columns("VENDORNAME")
            Me.columnCUSTOMERCODE = MyBase.Columns("CUSTOMERCODE")
            Me.columnCUSTOMERNAME = MyBase.Columns("CUSTOMERNAME")
            Me.columnSALES_AGENT = MyBase.Columns("SALES_AGENT")
            Me.columnIDLGNE = MyBase.Columns("IDLGNE")
            Me.columnREQ = MyBase.Columns("REQ")
            Me.columnPO = MyBase.Columns("PO")
            Me.columnDATECLOTUREQUAL = MyBase.Columns("DATECLOTUREQUAL")
            Me.columnIDUSERQUAL = MyBase.Columns("IDUSERQUAL")
            Me.columnCOMMENTQUAL = MyBase.Columns("COMMENTQUAL")
            Me.columnUSERQUAL = MyBase.Columns("USERQUAL")
            Me.columnOUVERTEQUAL = MyBase.Columns("OUVERTEQUAL")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIDDISCREPANCY = New Global.System.Data.DataColumn("IDDISCREPANCY", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDISCREPANCY)
            Me.columnIDREF = New Global.System.Data.DataColumn("IDREF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDREF)
            Me.columnIDCMDFOUR = New Global.System.Data.DataColumn("IDCMDFOUR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCMDFOUR)
            Me.columnIDCMDCLIENT = New Global.System.Data.DataColumn("IDCMDCLIENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCMDCLIENT)
            Me.columnIDCLIENT = New Global.System.Data.DataColumn("IDCLIENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCLIENT)
            Me.columnIDFOUR = New Global.System.Data.DataColumn("IDFOUR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDFOUR)
            Me.columnIDSITE = New Global.System.Data.DataColumn("IDSITE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDSITE)
            Me.columnDISCREPANCY = New Global.System.Data.DataColumn("DISCREPANCY", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDISCREPANCY)
            Me.columndatediscrepancy = New Global.System.Data.DataColumn("datediscrepancy", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndatediscrepancy)
            Me.columnpn = New Global.System.Data.DataColumn("pn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpn)
            Me.columnQTE = New Global.System.Data.DataColumn("QTE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTE)
            Me.columnUOM = New Global.System.Data.DataColumn("UOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUOM)
            Me.columnCONDITION = New Global.System.Data.DataColumn("CONDITION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONDITION)
            Me.columncomdiscrepancy = New Global.System.Data.DataColumn("comdiscrepancy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncomdiscrepancy)
            Me.columndatelimite = New Global.System.Data.DataColumn("datelimite", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndatelimite)
            Me.columnDATECORRECTION = New Global.System.Data.DataColumn("DATECORRECTION", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATECORRECTION)
            Me.columnCOMCORRECTION = New Global.System.Data.DataColumn("COMCORRECTION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMCORRECTION)
            Me.columnOUVERTE = New Global.System.Data.DataColumn("OUVERTE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOUVERTE)
            Me.columnVENDORCODE = New Global.System.Data.DataColumn("VENDORCODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVENDORCODE)
            Me.columnVENDORNAME = New Global.System.Data.DataColumn("VENDORNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVENDORNAME)
            Me.columnCUSTOMERCODE = New Global.System.Data.DataColumn("CUSTOMERCODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUSTOMERCODE)
            Me.columnCUSTOMERNAME = New Global.System.Data.DataColumn("CUSTOMERNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUSTOMERNAME)
            Me.columnSALES_AGENT = New Global.System.Data.DataColumn("SALES_AGENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSALES_AGENT)
            Me.columnIDLGNE = New Global.System.Data.DataColumn("IDLGNE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDLGNE)
            Me.columnREQ = New Global.System.Data.DataColumn("REQ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREQ)
            Me.columnPO = New Global.System.Data.DataColumn("PO", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPO)
            Me.columnDATECLOTUREQUAL = New Global.System.Data.DataColumn("DATECLOTUREQUAL", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATECLOTUREQUAL)
            Me.columnIDUSERQUAL = New Global.System.Data.DataColumn("IDUSERQUAL", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDUSERQUAL)
            Me.columnCOMMENTQUAL = New Global.System.Data.DataColumn("COMMENTQUAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMMENTQUAL)
            Me.columnUSERQUAL = New Global.System.Data.DataColumn("USERQUAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSERQUAL)
            Me.columnOUVERTEQUAL = New Global.System.Data.DataColumn("OUVERTEQUAL", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOUVERTEQUAL)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_GET_DISCREPANCYRow() As TBL_GET_DISCREPANCYRow
            Return CType(Me.NewRow,TBL_GET_DISCREPANCYRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_GET_DISCREPANCYRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_GET_DISCREPANCYRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_GET_DISCREPANCYRowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_GET_DISCREPANCYRowChanged(Me, New TBL_GET_DISCREPANCYRowChangeEvent(CType(e.Row,TBL_GET_DISCREPANCYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_GET_DISCREPANCYRowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_GET_DISCREPANCYRowChanging(Me, New TBL_GET_DISCREPANCYRowChangeEvent(CType(e.Row,TBL_GET_DISCREPANCYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_GET_DISCREPANCYRowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_GET_DISCREPANCYRowDeleted(Me, New TBL_GET_DISCREPANCYRowChangeEvent(CType(e.Row,TBL_GET_DISCREPANCYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_GET_DISCREPANCYRowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_GET_DISCREPANCYRowDeleting(Me, New TBL_GET_DISCREPANCYRowChangeEvent(CType(e.Row,TBL_GET_DISCREPANCYRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_GET_DISCREPANCYRow(ByVal row As TBL_GET_DISCREPANCYRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dts_discrepancyManager = New dts_discrepancyManager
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
            attribute2.FixedValue = "TBL_GET_DISCREPANCYDataTable"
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
    Partial Public Class TBL_GET_DISCREPANCYRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_GET_DISCREPANCY As TBL_GET_DISCREPANCYDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_GET_DISCREPANCY = CType(Me.Table,TBL_GET_DISCREPANCYDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDISCREPANCY() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.IDDISCREPANCYColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDISCREPANCY' dans la table 'TBL_GET_DISCREPANCY' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.IDDISCREPANCYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDREF() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.IDREFColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDREF' dans la table 'TBL_GET_DISCREPANCY' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.IDREFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCMDFOUR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.IDCMDFOURColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCMDFOUR' dans la table 'TBL_GET_DISCREPANCY' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.IDCMDFOURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCMDCLIENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.IDCMDCLIENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCMDCLIENT' dans la table 'TBL_GET_DISCREPANCY' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.IDCMDCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCLIENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.IDCLIENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCLIENT' dans la table 'TBL_GET_DISCREPANCY' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.IDCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDFOUR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.IDFOURColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDFOUR' dans la table 'TBL_GET_DISCREPANCY' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.IDFOURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDSITE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.IDSITEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSITE' dans la table 'TBL_GET_DISCREPANCY' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.IDSITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DISCREPANCY() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.DISCREPANCYColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DISCREPANCY' dans la table 'TBL_GET_DISCREPANCY' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.DISCREPANCYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property datediscrepancy() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.datediscrepancyColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'datediscrepancy' dans la table 'TBL_GET_DISCREPANCY"& _ 
                            "' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.datediscrepancyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property pn() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.pnColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'pn' dans la table 'TBL_GET_DISCREPANCY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.pnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.QTEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTE' dans la table 'TBL_GET_DISCREPANCY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.QTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UOM() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.UOMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'UOM' dans la table 'TBL_GET_DISCREPANCY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.UOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CONDITION() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.CONDITIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CONDITION' dans la table 'TBL_GET_DISCREPANCY' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.CONDITIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property comdiscrepancy() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.comdiscrepancyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'comdiscrepancy' dans la table 'TBL_GET_DISCREPANCY' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.comdiscrepancyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property datelimite() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.datelimiteColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'datelimite' dans la table 'TBL_GET_DISCREPANCY' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.datelimiteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATECORRECTION() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.DATECORRECTIONColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATECORRECTION' dans la table 'TBL_GET_DISCREPANCY' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.DATECORRECTIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMCORRECTION() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.COMCORRECTIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMCORRECTION' dans la table 'TBL_GET_DISCREPANCY' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.COMCORRECTIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OUVERTE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.OUVERTEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'OUVERTE' dans la table 'TBL_GET_DISCREPANCY' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.OUVERTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDORCODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.VENDORCODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'VENDORCODE' dans la table 'TBL_GET_DISCREPANCY' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.VENDORCODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VENDORNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.VENDORNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'VENDORNAME' dans la table 'TBL_GET_DISCREPANCY' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.VENDORNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CUSTOMERCODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.CUSTOMERCODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CUSTOMERCODE' dans la table 'TBL_GET_DISCREPANCY' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.CUSTOMERCODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CUSTOMERNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.CUSTOMERNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CUSTOMERNAME' dans la table 'TBL_GET_DISCREPANCY' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.CUSTOMERNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SALES_AGENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.SALES_AGENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SALES_AGENT' dans la table 'TBL_GET_DISCREPANCY' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.SALES_AGENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDLGNE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.IDLGNEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDLGNE' dans la table 'TBL_GET_DISCREPANCY' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.IDLGNEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REQ() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.REQColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REQ' dans la table 'TBL_GET_DISCREPANCY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.REQColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PO() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.POColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PO' dans la table 'TBL_GET_DISCREPANCY' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.POColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATECLOTUREQUAL() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.DATECLOTUREQUALColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATECLOTUREQUAL' dans la table 'TBL_GET_DISCREPANCY"& _ 
                            "' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.DATECLOTUREQUALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDUSERQUAL() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.IDUSERQUALColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDUSERQUAL' dans la table 'TBL_GET_DISCREPANCY' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.IDUSERQUALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMMENTQUAL() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.COMMENTQUALColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMMENTQUAL' dans la table 'TBL_GET_DISCREPANCY' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.COMMENTQUALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property USERQUAL() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.USERQUALColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'USERQUAL' dans la table 'TBL_GET_DISCREPANCY' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.USERQUALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OUVERTEQUAL() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_GET_DISCREPANCY.OUVERTEQUALColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'OUVERTEQUAL' dans la table 'TBL_GET_DISCREPANCY' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_GET_DISCREPANCY.OUVERTEQUALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDISCREPANCYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.IDDISCREPANCYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDISCREPANCYNull()
            Me(Me.tableTBL_GET_DISCREPANCY.IDDISCREPANCYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDREFNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.IDREFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDREFNull()
            Me(Me.tableTBL_GET_DISCREPANCY.IDREFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCMDFOURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.IDCMDFOURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCMDFOURNull()
            Me(Me.tableTBL_GET_DISCREPANCY.IDCMDFOURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCMDCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.IDCMDCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCMDCLIENTNull()
            Me(Me.tableTBL_GET_DISCREPANCY.IDCMDCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.IDCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCLIENTNull()
            Me(Me.tableTBL_GET_DISCREPANCY.IDCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDFOURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.IDFOURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDFOURNull()
            Me(Me.tableTBL_GET_DISCREPANCY.IDFOURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDSITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.IDSITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDSITENull()
            Me(Me.tableTBL_GET_DISCREPANCY.IDSITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDISCREPANCYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.DISCREPANCYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDISCREPANCYNull()
            Me(Me.tableTBL_GET_DISCREPANCY.DISCREPANCYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdatediscrepancyNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.datediscrepancyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdatediscrepancyNull()
            Me(Me.tableTBL_GET_DISCREPANCY.datediscrepancyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspnNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.pnColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpnNull()
            Me(Me.tableTBL_GET_DISCREPANCY.pnColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.QTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTENull()
            Me(Me.tableTBL_GET_DISCREPANCY.QTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUOMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.UOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUOMNull()
            Me(Me.tableTBL_GET_DISCREPANCY.UOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONDITIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.CONDITIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONDITIONNull()
            Me(Me.tableTBL_GET_DISCREPANCY.CONDITIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscomdiscrepancyNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.comdiscrepancyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcomdiscrepancyNull()
            Me(Me.tableTBL_GET_DISCREPANCY.comdiscrepancyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdatelimiteNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.datelimiteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdatelimiteNull()
            Me(Me.tableTBL_GET_DISCREPANCY.datelimiteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATECORRECTIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.DATECORRECTIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATECORRECTIONNull()
            Me(Me.tableTBL_GET_DISCREPANCY.DATECORRECTIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMCORRECTIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.COMCORRECTIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMCORRECTIONNull()
            Me(Me.tableTBL_GET_DISCREPANCY.COMCORRECTIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOUVERTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.OUVERTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOUVERTENull()
            Me(Me.tableTBL_GET_DISCREPANCY.OUVERTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDORCODENull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.VENDORCODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDORCODENull()
            Me(Me.tableTBL_GET_DISCREPANCY.VENDORCODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVENDORNAMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.VENDORNAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVENDORNAMENull()
            Me(Me.tableTBL_GET_DISCREPANCY.VENDORNAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCUSTOMERCODENull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.CUSTOMERCODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCUSTOMERCODENull()
            Me(Me.tableTBL_GET_DISCREPANCY.CUSTOMERCODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCUSTOMERNAMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.CUSTOMERNAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCUSTOMERNAMENull()
            Me(Me.tableTBL_GET_DISCREPANCY.CUSTOMERNAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSALES_AGENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.SALES_AGENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSALES_AGENTNull()
            Me(Me.tableTBL_GET_DISCREPANCY.SALES_AGENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDLGNENull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.IDLGNEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDLGNENull()
            Me(Me.tableTBL_GET_DISCREPANCY.IDLGNEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREQNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.REQColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREQNull()
            Me(Me.tableTBL_GET_DISCREPANCY.REQColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPONull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.POColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPONull()
            Me(Me.tableTBL_GET_DISCREPANCY.POColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATECLOTUREQUALNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.DATECLOTUREQUALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATECLOTUREQUALNull()
            Me(Me.tableTBL_GET_DISCREPANCY.DATECLOTUREQUALColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDUSERQUALNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.IDUSERQUALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDUSERQUALNull()
            Me(Me.tableTBL_GET_DISCREPANCY.IDUSERQUALColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMMENTQUALNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.COMMENTQUALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMMENTQUALNull()
            Me(Me.tableTBL_GET_DISCREPANCY.COMMENTQUALColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUSERQUALNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.USERQUALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUSERQUALNull()
            Me(Me.tableTBL_GET_DISCREPANCY.USERQUALColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOUVERTEQUALNull() As Boolean
            Return Me.IsNull(Me.tableTBL_GET_DISCREPANCY.OUVERTEQUALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOUVERTEQUALNull()
            Me(Me.tableTBL_GET_DISCREPANCY.OUVERTEQUALColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_GET_DISCREPANCYRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_GET_DISCREPANCYRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_GET_DISCREPANCYRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_GET_DISCREPANCYRow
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
