'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DTS_Exc_CmdClient"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class DTS_Exc_CmdClient
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_EXC_CMDCLIENT As TBL_EXC_CMDCLIENTDataTable
    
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
            If (Not (ds.Tables("TBL_EXC_CMDCLIENT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_EXC_CMDCLIENTDataTable(ds.Tables("TBL_EXC_CMDCLIENT")))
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
    Public ReadOnly Property TBL_EXC_CMDCLIENT() As TBL_EXC_CMDCLIENTDataTable
        Get
            Return Me.tableTBL_EXC_CMDCLIENT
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
        Dim cln As DTS_Exc_CmdClient = CType(MyBase.Clone,DTS_Exc_CmdClient)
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
            If (Not (ds.Tables("TBL_EXC_CMDCLIENT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_EXC_CMDCLIENTDataTable(ds.Tables("TBL_EXC_CMDCLIENT")))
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
        Me.tableTBL_EXC_CMDCLIENT = CType(MyBase.Tables("TBL_EXC_CMDCLIENT"),TBL_EXC_CMDCLIENTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_EXC_CMDCLIENT) Is Nothing) Then
                Me.tableTBL_EXC_CMDCLIENT.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DTS_Exc_CmdClient"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_EXC_CMDCLIENT = New TBL_EXC_CMDCLIENTDataTable()
        MyBase.Tables.Add(Me.tableTBL_EXC_CMDCLIENT)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_EXC_CMDCLIENT() As Boolean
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
        Dim ds As DTS_Exc_CmdClient = New DTS_Exc_CmdClient()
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
    
    Public Delegate Sub TBL_EXC_CMDCLIENTRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_EXC_CMDCLIENTRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TBL_EXC_CMDCLIENTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnIDCRITICITE As Global.System.Data.DataColumn
        
        Private columnIDTIERS_CUSTOMER As Global.System.Data.DataColumn
        
        Private columnIDOUTLET As Global.System.Data.DataColumn
        
        Private columnIDSTATUT As Global.System.Data.DataColumn
        
        Private columnIDNUMDOC As Global.System.Data.DataColumn
        
        Private columnIDMODEPAIEMENT As Global.System.Data.DataColumn
        
        Private columnIDDELAISPAIEMENT As Global.System.Data.DataColumn
        
        Private columnIDTVA As Global.System.Data.DataColumn
        
        Private columnIDCURRENCY As Global.System.Data.DataColumn
        
        Private columnIDBANETTE As Global.System.Data.DataColumn
        
        Private columnIDUSER_DOC As Global.System.Data.DataColumn
        
        Private columnIDUSER_STATUT As Global.System.Data.DataColumn
        
        Private columnIDEXCTYPE As Global.System.Data.DataColumn
        
        Private columnCOMMENT As Global.System.Data.DataColumn
        
        Private columnREFCUSTOMER As Global.System.Data.DataColumn
        
        Private columnDATECMD As Global.System.Data.DataColumn
        
        Private columnDATERECEPTIONCMD As Global.System.Data.DataColumn
        
        Private columnNUMDOC As Global.System.Data.DataColumn
        
        Private columnDSTOCUSTOMER As Global.System.Data.DataColumn
        
        Private columnDSTOFOUR As Global.System.Data.DataColumn
        
        Private columnCRITICITE As Global.System.Data.DataColumn
        
        Private columnSTATUT As Global.System.Data.DataColumn
        
        Private columnUSER_DOC As Global.System.Data.DataColumn
        
        Private columnUSER_STATUT As Global.System.Data.DataColumn
        
        Private columnBANETTE As Global.System.Data.DataColumn
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnIDFORMAT As Global.System.Data.DataColumn
        
        Private columnCUST_ACKNOWLEDGEMENT As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_EXC_CMDCLIENT"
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
        Public ReadOnly Property IDCRITICITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCRITICITE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDTIERS_CUSTOMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDTIERS_CUSTOMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDOUTLETColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDOUTLET
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDSTATUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDSTATUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDNUMDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDNUMDOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDMODEPAIEMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDMODEPAIEMENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDDELAISPAIEMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDELAISPAIEMENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDTVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDTVA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCURRENCYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCURRENCY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDBANETTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDBANETTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDUSER_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDUSER_DOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDUSER_STATUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDUSER_STATUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDEXCTYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDEXCTYPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COMMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMMENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REFCUSTOMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREFCUSTOMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATECMDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATECMD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATERECEPTIONCMDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATERECEPTIONCMD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUMDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMDOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DSTOCUSTOMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDSTOCUSTOMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DSTOFOURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDSTOFOUR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CRITICITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCRITICITE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property STATUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTATUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property USER_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSER_DOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property USER_STATUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSER_STATUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BANETTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBANETTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDFORMATColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDFORMAT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CUST_ACKNOWLEDGEMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUST_ACKNOWLEDGEMENT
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_EXC_CMDCLIENTRow
            Get
                Return CType(Me.Rows(index),TBL_EXC_CMDCLIENTRow)
            End Get
        End Property
        
        Public Event TBL_EXC_CMDCLIENTRowChanging As TBL_EXC_CMDCLIENTRowChangeEventHandler
        
        Public Event TBL_EXC_CMDCLIENTRowChanged As TBL_EXC_CMDCLIENTRowChangeEventHandler
        
        Public Event TBL_EXC_CMDCLIENTRowDeleting As TBL_EXC_CMDCLIENTRowChangeEventHandler
        
        Public Event TBL_EXC_CMDCLIENTRowDeleted As TBL_EXC_CMDCLIENTRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_EXC_CMDCLIENTRow(ByVal row As TBL_EXC_CMDCLIENTRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_EXC_CMDCLIENTRow( _
                    ByVal IDCRITICITE As Integer,  _
                    ByVal IDTIERS_CUSTOMER As Integer,  _
                    ByVal IDOUTLET As Integer,  _
                    ByVal IDSTATUT As Integer,  _
                    ByVal IDNUMDOC As Integer,  _
                    ByVal IDMODEPAIEMENT As Integer,  _
                    ByVal IDDELAISPAIEMENT As Integer,  _
                    ByVal IDTVA As Integer,  _
                    ByVal IDCURRENCY As Integer,  _
                    ByVal IDBANETTE As Integer,  _
                    ByVal IDUSER_DOC As Integer,  _
                    ByVal IDUSER_STATUT As Integer,  _
                    ByVal IDEXCTYPE As Integer,  _
                    ByVal COMMENT As String,  _
                    ByVal REFCUSTOMER As String,  _
                    ByVal DATECMD As Date,  _
                    ByVal DATERECEPTIONCMD As Date,  _
                    ByVal NUMDOC As String,  _
                    ByVal DSTOCUSTOMER As Boolean,  _
                    ByVal DSTOFOUR As Boolean,  _
                    ByVal CRITICITE As String,  _
                    ByVal STATUT As String,  _
                    ByVal USER_DOC As String,  _
                    ByVal USER_STATUT As String,  _
                    ByVal BANETTE As String,  _
                    ByVal ID As Integer,  _
                    ByVal IDFORMAT As Integer,  _
                    ByVal CUST_ACKNOWLEDGEMENT As String) As TBL_EXC_CMDCLIENTRow
            Dim rowTBL_EXC_CMDCLIENTRow As TBL_EXC_CMDCLIENTRow = CType(Me.NewRow,TBL_EXC_CMDCLIENTRow)
            Dim columnValuesArray() As Object = New Object() {IDCRITICITE, IDTIERS_CUSTOMER, IDOUTLET, IDSTATUT, IDNUMDOC, IDMODEPAIEMENT, IDDELAISPAIEMENT, IDTVA, IDCURRENCY, IDBANETTE, IDUSER_DOC, IDUSER_STATUT, IDEXCTYPE, COMMENT, REFCUSTOMER, DATECMD, DATERECEPTIONCMD, NUMDOC, DSTOCUSTOMER, DSTOFOUR, CRITICITE, STATUT, USER_DOC, USER_STATUT, BANETTE, ID, IDFORMAT, CUST_ACKNOWLEDGEMENT}
            rowTBL_EXC_CMDCLIENTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_EXC_CMDCLIENTRow)
            Return rowTBL_EXC_CMDCLIENTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_EXC_CMDCLIENTDataTable = CType(MyBase.Clone,TBL_EXC_CMDCLIENTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_EXC_CMDCLIENTDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIDCRITICITE = MyBase.Columns("IDCRITICITE")
            Me.columnIDTIERS_CUSTOMER = MyBase.Columns("IDTIERS_CUSTOMER")
            Me.columnIDOUTLET = MyBase.Columns("IDOUTLET")
            Me.columnIDSTATUT = MyBase.Columns("IDSTATUT")
            Me.columnIDNUMDOC = MyBase.Columns("IDNUMDOC")
            Me.columnIDMODEPAIEMENT = MyBase.Columns("IDMODEPAIEMENT")
            Me.columnIDDELAISPAIEMENT = MyBase.Columns("IDDELAISPAIEMENT")
            Me.columnIDTVA = MyBase.Columns("IDTVA")
            Me.columnIDCURRENCY = MyBase.Columns("IDCURRENCY")
            Me.columnIDBANETTE = MyBase.Columns("IDBANETTE")
            Me.columnIDUSER_DOC = MyBase.Columns("IDUSER_DOC")
            Me.columnIDUSER_STATUT = MyBase.Columns("IDUSER_STATUT")
            Me.columnIDEXCTYPE = MyBase.Columns("IDEXCTYPE")
            Me.columnCOMMENT = MyBase.Columns("COMMENT")
            Me.columnREFCUSTOMER = MyBase.Columns("REFCUSTOMER")
            Me.columnDATECMD = MyBase.Columns("DATECMD")
            Me.columnDATERECEPTIONCMD = MyBase.Columns("DATERECEPTIONCMD")
            Me.columnNUMDOC = MyBase.Columns("NUMDOC")
            Me.columnDSTOCUSTOMER = MyBase.Columns("DSTOCUSTOMER")
            Me.columnDSTOFOUR = MyBase.Columns("DSTOFOUR")
            Me.columnCRITICITE = MyBase.Columns("CRITICITE")
            Me.columnSTATUT = MyBase.Columns("STATUT")
            Me.columnUSER_DOC = MyBase.Columns("USER_DOC")
            Me.columnUSER_STATUT = MyBase.Columns("USER_STATUT")
            Me.columnBANETTE = MyBase.Columns("BANETTE")
            Me.columnID = MyBase.Columns("ID")
            Me.columnIDFORMAT = MyBase.Columns("IDFORMAT")
            Me.columnCUST_ACKNOWLEDGEMENT = MyBase.Columns("CUST_ACKNOWLEDGEMENT")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIDCRITICITE = New Global.System.Data.DataColumn("IDCRITICITE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCRITICITE)
            Me.columnIDTIERS_CUSTOMER = New Global.System.Data.DataColumn("IDTIERS_CUSTOMER", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDTIERS_CUSTOMER)
            Me.columnIDOUTLET = New Global.System.Data.DataColumn("IDOUTLET", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDOUTLET)
            Me.columnIDSTATUT = New Global.System.Data.DataColumn("IDSTATUT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDSTATUT)
            Me.columnIDNUMDOC = New Global.System.Data.DataColumn("IDNUMDOC", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDNUMDOC)
            Me.columnIDMODEPAIEMENT = New Global.System.Data.DataColumn("IDMODEPAIEMENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDMODEPAIEMENT)
            Me.columnIDDELAISPAIEMENT = New Global.System.Data.DataColumn("IDDELAISPAIEMENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDELAISPAIEMENT)
            Me.columnIDTVA = New Global.System.Data.DataColumn("IDTVA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDTVA)
            Me.columnIDCURRENCY = New Global.System.Data.DataColumn("IDCURRENCY", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCURRENCY)
            Me.columnIDBANETTE = New Global.System.Data.DataColumn("IDBANETTE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDBANETTE)
            Me.columnIDUSER_DOC = New Global.System.Data.DataColumn("IDUSER_DOC", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDUSER_DOC)
            Me.columnIDUSER_STATUT = New Global.System.Data.DataColumn("IDUSER_STATUT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDUSER_STATUT)
            Me.columnIDEXCTYPE = New Global.System.Data.DataColumn("IDEXCTYPE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDEXCTYPE)
            Me.columnCOMMENT = New Global.System.Data.DataColumn("COMMENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMMENT)
            Me.columnREFCUSTOMER = New Global.System.Data.DataColumn("REFCUSTOMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREFCUSTOMER)
            Me.columnDATECMD = New Global.System.Data.DataColumn("DATECMD", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATECMD)
            Me.columnDATERECEPTIONCMD = New Global.System.Data.DataColumn("DATERECEPTIONCMD", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATERECEPTIONCMD)
            Me.columnNUMDOC = New Global.System.Data.DataColumn("NUMDOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMDOC)
            Me.columnDSTOCUSTOMER = New Global.System.Data.DataColumn("DSTOCUSTOMER", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDSTOCUSTOMER)
            Me.columnDSTOCUSTOMER.DefaultValue = False
            Me.columnDSTOFOUR = New Global.System.Data.DataColumn("DSTOFOUR", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDSTOFOUR)
            Me.columnDSTOFOUR.DefaultValue = False
            Me.columnCRITICITE = New Global.System.Data.DataColumn("CRITICITE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCRITICITE)
            Me.columnSTATUT = New Global.System.Data.DataColumn("STATUT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTATUT)
            Me.columnUSER_DOC = New Global.System.Data.DataColumn("USER_DOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSER_DOC)
            Me.columnUSER_STATUT = New Global.System.Data.DataColumn("USER_STATUT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSER_STATUT)
            Me.columnBANETTE = New Global.System.Data.DataColumn("BANETTE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBANETTE)
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnIDFORMAT = New Global.System.Data.DataColumn("IDFORMAT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDFORMAT)
            Me.columnCUST_ACKNOWLEDGEMENT = New Global.System.Data.DataColumn("CUST_ACKNOWLEDGEMENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUST_ACKNOWLEDGEMENT)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_EXC_CMDCLIENTRow() As TBL_EXC_CMDCLIENTRow
            Return CType(Me.NewRow,TBL_EXC_CMDCLIENTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_EXC_CMDCLIENTRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_EXC_CMDCLIENTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_EXC_CMDCLIENTRowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_CMDCLIENTRowChanged(Me, New TBL_EXC_CMDCLIENTRowChangeEvent(CType(e.Row,TBL_EXC_CMDCLIENTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_EXC_CMDCLIENTRowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_CMDCLIENTRowChanging(Me, New TBL_EXC_CMDCLIENTRowChangeEvent(CType(e.Row,TBL_EXC_CMDCLIENTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_EXC_CMDCLIENTRowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_CMDCLIENTRowDeleted(Me, New TBL_EXC_CMDCLIENTRowChangeEvent(CType(e.Row,TBL_EXC_CMDCLIENTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_EXC_CMDCLIENTRowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_CMDCLIENTRowDeleting(Me, New TBL_EXC_CMDCLIENTRowChangeEvent(CType(e.Row,TBL_EXC_CMDCLIENTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_EXC_CMDCLIENTRow(ByVal row As TBL_EXC_CMDCLIENTRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_Exc_CmdClient = New DTS_Exc_CmdClient()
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
            attribute2.FixedValue = "TBL_EXC_CMDCLIENTDataTable"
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
    Partial Public Class TBL_EXC_CMDCLIENTRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_EXC_CMDCLIENT As TBL_EXC_CMDCLIENTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_EXC_CMDCLIENT = CType(Me.Table,TBL_EXC_CMDCLIENTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCRITICITE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDCRITICITEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCRITICITE' dans la table 'TBL_EXC_CMDCLIENT' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDCRITICITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDTIERS_CUSTOMER() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDTIERS_CUSTOMERColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDTIERS_CUSTOMER' dans la table 'TBL_EXC_CMDCLIENT' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDTIERS_CUSTOMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDOUTLET() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDOUTLETColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDOUTLET' dans la table 'TBL_EXC_CMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDOUTLETColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDSTATUT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDSTATUTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSTATUT' dans la table 'TBL_EXC_CMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDSTATUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDNUMDOC() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDNUMDOCColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDNUMDOC' dans la table 'TBL_EXC_CMDCLIENT' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDNUMDOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDMODEPAIEMENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDMODEPAIEMENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDMODEPAIEMENT' dans la table 'TBL_EXC_CMDCLIENT' est"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDMODEPAIEMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDELAISPAIEMENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDDELAISPAIEMENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDELAISPAIEMENT' dans la table 'TBL_EXC_CMDCLIENT' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDDELAISPAIEMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDTVA() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDTVAColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDTVA' dans la table 'TBL_EXC_CMDCLIENT' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDTVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCURRENCY() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDCURRENCYColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCURRENCY' dans la table 'TBL_EXC_CMDCLIENT' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDCURRENCYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDBANETTE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDBANETTEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDBANETTE' dans la table 'TBL_EXC_CMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDBANETTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDUSER_DOC() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDUSER_DOCColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDUSER_DOC' dans la table 'TBL_EXC_CMDCLIENT' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDUSER_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDUSER_STATUT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDUSER_STATUTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDUSER_STATUT' dans la table 'TBL_EXC_CMDCLIENT' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDUSER_STATUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDEXCTYPE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDEXCTYPEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDEXCTYPE' dans la table 'TBL_EXC_CMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDEXCTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMMENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.COMMENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMMENT' dans la table 'TBL_EXC_CMDCLIENT' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.COMMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REFCUSTOMER() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.REFCUSTOMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REFCUSTOMER' dans la table 'TBL_EXC_CMDCLIENT' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.REFCUSTOMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATECMD() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.DATECMDColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATECMD' dans la table 'TBL_EXC_CMDCLIENT' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.DATECMDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATERECEPTIONCMD() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.DATERECEPTIONCMDColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATERECEPTIONCMD' dans la table 'TBL_EXC_CMDCLIENT' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.DATERECEPTIONCMDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMDOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.NUMDOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NUMDOC' dans la table 'TBL_EXC_CMDCLIENT' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.NUMDOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DSTOCUSTOMER() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.DSTOCUSTOMERColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DSTOCUSTOMER' dans la table 'TBL_EXC_CMDCLIENT' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.DSTOCUSTOMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DSTOFOUR() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.DSTOFOURColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DSTOFOUR' dans la table 'TBL_EXC_CMDCLIENT' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.DSTOFOURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CRITICITE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.CRITICITEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CRITICITE' dans la table 'TBL_EXC_CMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.CRITICITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property STATUT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.STATUTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'STATUT' dans la table 'TBL_EXC_CMDCLIENT' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.STATUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property USER_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.USER_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'USER_DOC' dans la table 'TBL_EXC_CMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.USER_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property USER_STATUT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.USER_STATUTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'USER_STATUT' dans la table 'TBL_EXC_CMDCLIENT' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.USER_STATUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BANETTE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.BANETTEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'BANETTE' dans la table 'TBL_EXC_CMDCLIENT' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.BANETTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_EXC_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDFORMAT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDFORMATColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDFORMAT' dans la table 'TBL_EXC_CMDCLIENT' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDFORMATColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CUST_ACKNOWLEDGEMENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.CUST_ACKNOWLEDGEMENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CUST_ACKNOWLEDGEMENT' dans la table 'TBL_EXC_CMDCLIEN"& _ 
                            "T' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.CUST_ACKNOWLEDGEMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCRITICITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDCRITICITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCRITICITENull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDCRITICITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDTIERS_CUSTOMERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDTIERS_CUSTOMERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDTIERS_CUSTOMERNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDTIERS_CUSTOMERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDOUTLETNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDOUTLETColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDOUTLETNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDOUTLETColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDSTATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDSTATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDSTATUTNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDSTATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDNUMDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNUMDOCNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDNUMDOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDMODEPAIEMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDMODEPAIEMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDMODEPAIEMENTNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDMODEPAIEMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDELAISPAIEMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDDELAISPAIEMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDELAISPAIEMENTNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDDELAISPAIEMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDTVANull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDTVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDTVANull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDTVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCURRENCYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDCURRENCYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCURRENCYNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDCURRENCYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDBANETTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDBANETTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDBANETTENull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDBANETTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDUSER_DOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDUSER_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDUSER_DOCNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDUSER_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDUSER_STATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDUSER_STATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDUSER_STATUTNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDUSER_STATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDEXCTYPENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDEXCTYPEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDEXCTYPENull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDEXCTYPEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.COMMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMMENTNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.COMMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREFCUSTOMERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.REFCUSTOMERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREFCUSTOMERNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.REFCUSTOMERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATECMDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.DATECMDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATECMDNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.DATECMDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATERECEPTIONCMDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.DATERECEPTIONCMDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATERECEPTIONCMDNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.DATERECEPTIONCMDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.NUMDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMDOCNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.NUMDOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDSTOCUSTOMERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.DSTOCUSTOMERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDSTOCUSTOMERNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.DSTOCUSTOMERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDSTOFOURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.DSTOFOURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDSTOFOURNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.DSTOFOURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCRITICITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.CRITICITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCRITICITENull()
            Me(Me.tableTBL_EXC_CMDCLIENT.CRITICITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSTATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.STATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSTATUTNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.STATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUSER_DOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.USER_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUSER_DOCNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.USER_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUSER_STATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.USER_STATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUSER_STATUTNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.USER_STATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBANETTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.BANETTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBANETTENull()
            Me(Me.tableTBL_EXC_CMDCLIENT.BANETTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDFORMATNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDFORMATColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDFORMATNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDFORMATColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCUST_ACKNOWLEDGEMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.CUST_ACKNOWLEDGEMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCUST_ACKNOWLEDGEMENTNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.CUST_ACKNOWLEDGEMENTColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_EXC_CMDCLIENTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_EXC_CMDCLIENTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_EXC_CMDCLIENTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_EXC_CMDCLIENTRow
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
