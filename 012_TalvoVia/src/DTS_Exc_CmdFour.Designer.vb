'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DTS_Exc_CmdFour"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class DTS_Exc_CmdFour
  Inherits Global.System.Data.DataSet
  
  Private tableTBL_EXC_CMDFOUR As TBL_EXC_CMDFOURDataTable
  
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
      If (Not (ds.Tables("TBL_EXC_CMDFOUR")) Is Nothing) Then
        MyBase.Tables.Add(New TBL_EXC_CMDFOURDataTable(ds.Tables("TBL_EXC_CMDFOUR")))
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
  Public ReadOnly Property TBL_EXC_CMDFOUR() As TBL_EXC_CMDFOURDataTable
    Get
      Return Me.tableTBL_EXC_CMDFOUR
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
    Dim cln As DTS_Exc_CmdFour = CType(MyBase.Clone,DTS_Exc_CmdFour)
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
      If (Not (ds.Tables("TBL_EXC_CMDFOUR")) Is Nothing) Then
        MyBase.Tables.Add(New TBL_EXC_CMDFOURDataTable(ds.Tables("TBL_EXC_CMDFOUR")))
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
    Me.tableTBL_EXC_CMDFOUR = CType(MyBase.Tables("TBL_EXC_CMDFOUR"),TBL_EXC_CMDFOURDataTable)
    If (initTable = true) Then
      If (Not (Me.tableTBL_EXC_CMDFOUR) Is Nothing) Then
        Me.tableTBL_EXC_CMDFOUR.InitVars
      End If
    End If
  End Sub
  
  <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
  Private Sub InitClass()
    Me.DataSetName = "DTS_Exc_CmdFour"
    Me.Prefix = ""
    Me.EnforceConstraints = true
    Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    Me.tableTBL_EXC_CMDFOUR = New TBL_EXC_CMDFOURDataTable()
    MyBase.Tables.Add(Me.tableTBL_EXC_CMDFOUR)
  End Sub
  
  <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
  Private Function ShouldSerializeTBL_EXC_CMDFOUR() As Boolean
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
    Dim ds As DTS_Exc_CmdFour = New DTS_Exc_CmdFour()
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
  
  Public Delegate Sub TBL_EXC_CMDFOURRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_EXC_CMDFOURRowChangeEvent)
  
  '''<summary>
  '''Represents the strongly named DataTable class.
  '''</summary>
  <Global.System.Serializable(),  _
   Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
   Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
  Partial Public Class TBL_EXC_CMDFOURDataTable
    Inherits Global.System.Data.DataTable
    Implements Global.System.Collections.IEnumerable
    
    Private columnNUMDOC As Global.System.Data.DataColumn
    
    Private columnIDCRITICITE As Global.System.Data.DataColumn
    
    Private columnIDTIERS_FOUR As Global.System.Data.DataColumn
    
    Private columnIDSITE As Global.System.Data.DataColumn
    
    Private columnIDSTATUT As Global.System.Data.DataColumn
    
    Private columnIDNUMDOC As Global.System.Data.DataColumn
    
    Private columnIDMODEPAIEMENT As Global.System.Data.DataColumn
    
    Private columnIDDELAISPAIEMENT As Global.System.Data.DataColumn
    
    Private columnIDTVA As Global.System.Data.DataColumn
    
    Private columnIDDEVISE As Global.System.Data.DataColumn
    
    Private columnCOMMENT As Global.System.Data.DataColumn
    
    Private columnREFFOUR As Global.System.Data.DataColumn
    
    Private columnDATECMD As Global.System.Data.DataColumn
    
    Private columnDATELIMITE As Global.System.Data.DataColumn
    
    Private columnDATEECHEANCE As Global.System.Data.DataColumn
    
    Private columnIDUSER_DOC As Global.System.Data.DataColumn
    
    Private columnIDUSER_STATUT As Global.System.Data.DataColumn
    
    Private columnDSTOCUSTOMER As Global.System.Data.DataColumn
    
    Private columnIDEXC_CMDCLIENT As Global.System.Data.DataColumn
    
    Private columnuser_doc As Global.System.Data.DataColumn
    
    Private columnuser_statut As Global.System.Data.DataColumn
    
    Private columnID As Global.System.Data.DataColumn
    
    Private columnIDFORMAT As Global.System.Data.DataColumn
    
    Private columnCRITICITE As Global.System.Data.DataColumn
    
    Private columnSTATUT As Global.System.Data.DataColumn
    
    Private columnISLINKEDWITHECR As Global.System.Data.DataColumn
    
    Private columnACKRECEIVED As Global.System.Data.DataColumn
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
      MyBase.New
      Me.TableName = "TBL_EXC_CMDFOUR"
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
    Public ReadOnly Property NUMDOCColumn() As Global.System.Data.DataColumn
      Get
        Return Me.columnNUMDOC
      End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property IDCRITICITEColumn() As Global.System.Data.DataColumn
      Get
        Return Me.columnIDCRITICITE
      End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property IDTIERS_FOURColumn() As Global.System.Data.DataColumn
      Get
        Return Me.columnIDTIERS_FOUR
      End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property IDSITEColumn() As Global.System.Data.DataColumn
      Get
        Return Me.columnIDSITE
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
    Public ReadOnly Property IDDEVISEColumn() As Global.System.Data.DataColumn
      Get
        Return Me.columnIDDEVISE
      End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property COMMENTColumn() As Global.System.Data.DataColumn
      Get
        Return Me.columnCOMMENT
      End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property REFFOURColumn() As Global.System.Data.DataColumn
      Get
        Return Me.columnREFFOUR
      End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property DATECMDColumn() As Global.System.Data.DataColumn
      Get
        Return Me.columnDATECMD
      End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property DATELIMITEColumn() As Global.System.Data.DataColumn
      Get
        Return Me.columnDATELIMITE
      End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property DATEECHEANCEColumn() As Global.System.Data.DataColumn
      Get
        Return Me.columnDATEECHEANCE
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
    Public ReadOnly Property DSTOCUSTOMERColumn() As Global.System.Data.DataColumn
      Get
        Return Me.columnDSTOCUSTOMER
      End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property IDEXC_CMDCLIENTColumn() As Global.System.Data.DataColumn
      Get
        Return Me.columnIDEXC_CMDCLIENT
      End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property user_docColumn() As Global.System.Data.DataColumn
      Get
        Return Me.columnuser_doc
      End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property user_statutColumn() As Global.System.Data.DataColumn
      Get
        Return Me.columnuser_statut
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
    Public ReadOnly Property ISLINKEDWITHECRColumn() As Global.System.Data.DataColumn
      Get
        Return Me.columnISLINKEDWITHECR
      End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property ACKRECEIVEDColumn() As Global.System.Data.DataColumn
      Get
        Return Me.columnACKRECEIVED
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
    Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_EXC_CMDFOURRow
      Get
        Return CType(Me.Rows(index),TBL_EXC_CMDFOURRow)
      End Get
    End Property
    
    Public Event TBL_EXC_CMDFOURRowChanging As TBL_EXC_CMDFOURRowChangeEventHandler
    
    Public Event TBL_EXC_CMDFOURRowChanged As TBL_EXC_CMDFOURRowChangeEventHandler
    
    Public Event TBL_EXC_CMDFOURRowDeleting As TBL_EXC_CMDFOURRowChangeEventHandler
    
    Public Event TBL_EXC_CMDFOURRowDeleted As TBL_EXC_CMDFOURRowChangeEventHandler
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overloads Sub AddTBL_EXC_CMDFOURRow(ByVal row As TBL_EXC_CMDFOURRow)
      Me.Rows.Add(row)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overloads Function AddTBL_EXC_CMDFOURRow( _
                ByVal NUMDOC As String,  _
                ByVal IDCRITICITE As Integer,  _
                ByVal IDTIERS_FOUR As Integer,  _
                ByVal IDSITE As Integer,  _
                ByVal IDSTATUT As Integer,  _
                ByVal IDNUMDOC As Integer,  _
                ByVal IDMODEPAIEMENT As Integer,  _
                ByVal IDDELAISPAIEMENT As Integer,  _
                ByVal IDTVA As Integer,  _
                ByVal IDDEVISE As Integer,  _
                ByVal COMMENT As String,  _
                ByVal REFFOUR As String,  _
                ByVal DATECMD As Date,  _
                ByVal DATELIMITE As Date,  _
                ByVal DATEECHEANCE As Date,  _
                ByVal IDUSER_DOC As Integer,  _
                ByVal IDUSER_STATUT As Integer,  _
                ByVal DSTOCUSTOMER As Boolean,  _
                ByVal IDEXC_CMDCLIENT As Integer,  _
                ByVal user_doc As String,  _
                ByVal user_statut As String,  _
                ByVal ID As Integer,  _
                ByVal IDFORMAT As Integer,  _
                ByVal CRITICITE As String,  _
                ByVal STATUT As String,  _
                ByVal ISLINKEDWITHECR As Boolean,  _
                ByVal ACKRECEIVED As Boolean) As TBL_EXC_CMDFOURRow
      Dim rowTBL_EXC_CMDFOURRow As TBL_EXC_CMDFOURRow = CType(Me.NewRow,TBL_EXC_CMDFOURRow)
      Dim columnValuesArray() As Object = New Object() {NUMDOC, IDCRITICITE, IDTIERS_FOUR, IDSITE, IDSTATUT, IDNUMDOC, IDMODEPAIEMENT, IDDELAISPAIEMENT, IDTVA, IDDEVISE, COMMENT, REFFOUR, DATECMD, DATELIMITE, DATEECHEANCE, IDUSER_DOC, IDUSER_STATUT, DSTOCUSTOMER, IDEXC_CMDCLIENT, user_doc, user_statut, ID, IDFORMAT, CRITICITE, STATUT, ISLINKEDWITHECR, ACKRECEIVED}
      rowTBL_EXC_CMDFOURRow.ItemArray = columnValuesArray
      Me.Rows.Add(rowTBL_EXC_CMDFOURRow)
      Return rowTBL_EXC_CMDFOURRow
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
      Return Me.Rows.GetEnumerator
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataTable
      Dim cln As TBL_EXC_CMDFOURDataTable = CType(MyBase.Clone,TBL_EXC_CMDFOURDataTable)
      cln.InitVars
      Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
      Return New TBL_EXC_CMDFOURDataTable()
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Sub InitVars()
      Me.columnNUMDOC = MyBase.Columns("NUMDOC")
      Me.columnIDCRITICITE = MyBase.Columns("IDCRITICITE")
      Me.columnIDTIERS_FOUR = MyBase.Columns("IDTIERS_FOUR")
      Me.columnIDSITE = MyBase.Columns("IDSITE")
      Me.columnIDSTATUT = MyBase.Columns("IDSTATUT")
      Me.columnIDNUMDOC = MyBase.Columns("IDNUMDOC")
      Me.columnIDMODEPAIEMENT = MyBase.Columns("IDMODEPAIEMENT")
      Me.columnIDDELAISPAIEMENT = MyBase.Columns("IDDELAISPAIEMENT")
      Me.columnIDTVA = MyBase.Columns("IDTVA")
      Me.columnIDDEVISE = MyBase.Columns("IDDEVISE")
      Me.columnCOMMENT = MyBase.Columns("COMMENT")
      Me.columnREFFOUR = MyBase.Columns("REFFOUR")
      Me.columnDATECMD = MyBase.Columns("DATECMD")
      Me.columnDATELIMITE = MyBase.Columns("DATELIMITE")
      Me.columnDATEECHEANCE = MyBase.Columns("DATEECHEANCE")
      Me.columnIDUSER_DOC = MyBase.Columns("IDUSER_DOC")
      Me.columnIDUSER_STATUT = MyBase.Columns("IDUSER_STATUT")
      Me.columnDSTOCUSTOMER = MyBase.Columns("DSTOCUSTOMER")
      Me.columnIDEXC_CMDCLIENT = MyBase.Columns("IDEXC_CMDCLIENT")
      Me.columnuser_doc = MyBase.Columns("user_doc")
      Me.columnuser_statut = MyBase.Columns("user_statut")
      Me.columnID = MyBase.Columns("ID")
      Me.columnIDFORMAT = MyBase.Columns("IDFORMAT")
      Me.columnCRITICITE = MyBase.Columns("CRITICITE")
      Me.columnSTATUT = MyBase.Columns("STATUT")
      Me.columnISLINKEDWITHECR = MyBase.Columns("ISLINKEDWITHECR")
      Me.columnACKRECEIVED = MyBase.Columns("ACKRECEIVED")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
      Me.columnNUMDOC = New Global.System.Data.DataColumn("NUMDOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnNUMDOC)
      Me.columnIDCRITICITE = New Global.System.Data.DataColumn("IDCRITICITE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnIDCRITICITE)
      Me.columnIDTIERS_FOUR = New Global.System.Data.DataColumn("IDTIERS_FOUR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnIDTIERS_FOUR)
      Me.columnIDSITE = New Global.System.Data.DataColumn("IDSITE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnIDSITE)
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
      Me.columnIDDEVISE = New Global.System.Data.DataColumn("IDDEVISE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnIDDEVISE)
      Me.columnCOMMENT = New Global.System.Data.DataColumn("COMMENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnCOMMENT)
      Me.columnREFFOUR = New Global.System.Data.DataColumn("REFFOUR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnREFFOUR)
      Me.columnDATECMD = New Global.System.Data.DataColumn("DATECMD", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnDATECMD)
      Me.columnDATELIMITE = New Global.System.Data.DataColumn("DATELIMITE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnDATELIMITE)
      Me.columnDATEECHEANCE = New Global.System.Data.DataColumn("DATEECHEANCE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnDATEECHEANCE)
      Me.columnIDUSER_DOC = New Global.System.Data.DataColumn("IDUSER_DOC", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnIDUSER_DOC)
      Me.columnIDUSER_STATUT = New Global.System.Data.DataColumn("IDUSER_STATUT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnIDUSER_STATUT)
      Me.columnDSTOCUSTOMER = New Global.System.Data.DataColumn("DSTOCUSTOMER", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnDSTOCUSTOMER)
      Me.columnIDEXC_CMDCLIENT = New Global.System.Data.DataColumn("IDEXC_CMDCLIENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnIDEXC_CMDCLIENT)
      Me.columnuser_doc = New Global.System.Data.DataColumn("user_doc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnuser_doc)
      Me.columnuser_statut = New Global.System.Data.DataColumn("user_statut", GetType(String), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnuser_statut)
      Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnID)
      Me.columnIDFORMAT = New Global.System.Data.DataColumn("IDFORMAT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnIDFORMAT)
      Me.columnCRITICITE = New Global.System.Data.DataColumn("CRITICITE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnCRITICITE)
      Me.columnSTATUT = New Global.System.Data.DataColumn("STATUT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnSTATUT)
      Me.columnISLINKEDWITHECR = New Global.System.Data.DataColumn("ISLINKEDWITHECR", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnISLINKEDWITHECR)
      Me.columnACKRECEIVED = New Global.System.Data.DataColumn("ACKRECEIVED", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
      MyBase.Columns.Add(Me.columnACKRECEIVED)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function NewTBL_EXC_CMDFOURRow() As TBL_EXC_CMDFOURRow
      Return CType(Me.NewRow,TBL_EXC_CMDFOURRow)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
      Return New TBL_EXC_CMDFOURRow(builder)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetRowType() As Global.System.Type
      Return GetType(TBL_EXC_CMDFOURRow)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
      MyBase.OnRowChanged(e)
      If (Not (Me.TBL_EXC_CMDFOURRowChangedEvent) Is Nothing) Then
        RaiseEvent TBL_EXC_CMDFOURRowChanged(Me, New TBL_EXC_CMDFOURRowChangeEvent(CType(e.Row,TBL_EXC_CMDFOURRow), e.Action))
      End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
      MyBase.OnRowChanging(e)
      If (Not (Me.TBL_EXC_CMDFOURRowChangingEvent) Is Nothing) Then
        RaiseEvent TBL_EXC_CMDFOURRowChanging(Me, New TBL_EXC_CMDFOURRowChangeEvent(CType(e.Row,TBL_EXC_CMDFOURRow), e.Action))
      End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
      MyBase.OnRowDeleted(e)
      If (Not (Me.TBL_EXC_CMDFOURRowDeletedEvent) Is Nothing) Then
        RaiseEvent TBL_EXC_CMDFOURRowDeleted(Me, New TBL_EXC_CMDFOURRowChangeEvent(CType(e.Row,TBL_EXC_CMDFOURRow), e.Action))
      End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
      MyBase.OnRowDeleting(e)
      If (Not (Me.TBL_EXC_CMDFOURRowDeletingEvent) Is Nothing) Then
        RaiseEvent TBL_EXC_CMDFOURRowDeleting(Me, New TBL_EXC_CMDFOURRowChangeEvent(CType(e.Row,TBL_EXC_CMDFOURRow), e.Action))
      End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub RemoveTBL_EXC_CMDFOURRow(ByVal row As TBL_EXC_CMDFOURRow)
      Me.Rows.Remove(row)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
      Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
      Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
      Dim ds As DTS_Exc_CmdFour = New DTS_Exc_CmdFour()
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
      attribute2.FixedValue = "TBL_EXC_CMDFOURDataTable"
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
    
    Private Sub TBL_EXC_CMDFOURDataTable_ColumnChanging(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
      If (e.Column.ColumnName = Me.IDSITEColumn.ColumnName) Then
        If (e.Row.Item(e.Column.ColumnName).ToString = e.ProposedValue.ToString) Then
          Exit Sub
        End If
      End If
    End Sub
    
    Private Sub TBL_EXC_CMDFOURDataTable_RowChanging(ByVal sender As Object, ByVal e As Global.System.Data.DataRowChangeEventArgs) Handles Me.RowChanging
      
    End Sub
    
  End Class
  
  '''<summary>
  '''Represents strongly named DataRow class.
  '''</summary>
  <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
  Partial Public Class TBL_EXC_CMDFOURRow
    Inherits Global.System.Data.DataRow
    
    Private tableTBL_EXC_CMDFOUR As TBL_EXC_CMDFOURDataTable
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
      MyBase.New(rb)
      Me.tableTBL_EXC_CMDFOUR = CType(Me.Table,TBL_EXC_CMDFOURDataTable)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property NUMDOC() As String
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.NUMDOCColumn),String)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NUMDOC' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.NUMDOCColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property IDCRITICITE() As Integer
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDCRITICITEColumn),Integer)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCRITICITE' dans la table 'TBL_EXC_CMDFOUR' est DBNu"& _ 
                  "ll.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.IDCRITICITEColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property IDTIERS_FOUR() As Integer
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDTIERS_FOURColumn),Integer)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDTIERS_FOUR' dans la table 'TBL_EXC_CMDFOUR' est DBNu"& _ 
                  "ll.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.IDTIERS_FOURColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property IDSITE() As Integer
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDSITEColumn),Integer)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSITE' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.IDSITEColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property IDSTATUT() As Integer
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDSTATUTColumn),Integer)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSTATUT' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.IDSTATUTColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property IDNUMDOC() As Integer
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDNUMDOCColumn),Integer)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDNUMDOC' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.IDNUMDOCColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property IDMODEPAIEMENT() As Integer
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDMODEPAIEMENTColumn),Integer)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDMODEPAIEMENT' dans la table 'TBL_EXC_CMDFOUR' est DBN"& _ 
                  "ull.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.IDMODEPAIEMENTColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property IDDELAISPAIEMENT() As Integer
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDDELAISPAIEMENTColumn),Integer)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDELAISPAIEMENT' dans la table 'TBL_EXC_CMDFOUR' est DB"& _ 
                  "Null.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.IDDELAISPAIEMENTColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property IDTVA() As Integer
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDTVAColumn),Integer)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDTVA' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.IDTVAColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property IDDEVISE() As Integer
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDDEVISEColumn),Integer)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEVISE' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.IDDEVISEColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property COMMENT() As String
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.COMMENTColumn),String)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMMENT' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.COMMENTColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property REFFOUR() As String
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.REFFOURColumn),String)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REFFOUR' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.REFFOURColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property DATECMD() As Date
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.DATECMDColumn),Date)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATECMD' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.DATECMDColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property DATELIMITE() As Date
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.DATELIMITEColumn),Date)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATELIMITE' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.DATELIMITEColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property DATEECHEANCE() As Date
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.DATEECHEANCEColumn),Date)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATEECHEANCE' dans la table 'TBL_EXC_CMDFOUR' est DBNu"& _ 
                  "ll.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.DATEECHEANCEColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property IDUSER_DOC() As Integer
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDUSER_DOCColumn),Integer)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDUSER_DOC' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.IDUSER_DOCColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property IDUSER_STATUT() As Integer
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDUSER_STATUTColumn),Integer)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDUSER_STATUT' dans la table 'TBL_EXC_CMDFOUR' est DBN"& _ 
                  "ull.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.IDUSER_STATUTColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property DSTOCUSTOMER() As Boolean
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.DSTOCUSTOMERColumn),Boolean)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DSTOCUSTOMER' dans la table 'TBL_EXC_CMDFOUR' est DBNu"& _ 
                  "ll.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.DSTOCUSTOMERColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property IDEXC_CMDCLIENT() As Integer
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDEXC_CMDCLIENTColumn),Integer)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDEXC_CMDCLIENT' dans la table 'TBL_EXC_CMDFOUR' est DB"& _ 
                  "Null.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.IDEXC_CMDCLIENTColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property user_doc() As String
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.user_docColumn),String)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'user_doc' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.user_docColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property user_statut() As String
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.user_statutColumn),String)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'user_statut' dans la table 'TBL_EXC_CMDFOUR' est DBNul"& _ 
                  "l.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.user_statutColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property ID() As Integer
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDColumn),Integer)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.IDColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property IDFORMAT() As Integer
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDFORMATColumn),Integer)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDFORMAT' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.IDFORMATColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property CRITICITE() As String
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.CRITICITEColumn),String)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CRITICITE' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.CRITICITEColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property STATUT() As String
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.STATUTColumn),String)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'STATUT' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.STATUTColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property ISLINKEDWITHECR() As Boolean
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.ISLINKEDWITHECRColumn),Boolean)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ISLINKEDWITHECR' dans la table 'TBL_EXC_CMDFOUR' est D"& _ 
                  "BNull.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.ISLINKEDWITHECRColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property ACKRECEIVED() As Boolean
      Get
        Try 
          Return CType(Me(Me.tableTBL_EXC_CMDFOUR.ACKRECEIVEDColumn),Boolean)
        Catch e As Global.System.InvalidCastException
          Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ACKRECEIVED' dans la table 'TBL_EXC_CMDFOUR' est DBNul"& _ 
                  "l.", e)
        End Try
      End Get
      Set
        Me(Me.tableTBL_EXC_CMDFOUR.ACKRECEIVEDColumn) = value
      End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsNUMDOCNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.NUMDOCColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetNUMDOCNull()
      Me(Me.tableTBL_EXC_CMDFOUR.NUMDOCColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsIDCRITICITENull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDCRITICITEColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetIDCRITICITENull()
      Me(Me.tableTBL_EXC_CMDFOUR.IDCRITICITEColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsIDTIERS_FOURNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDTIERS_FOURColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetIDTIERS_FOURNull()
      Me(Me.tableTBL_EXC_CMDFOUR.IDTIERS_FOURColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsIDSITENull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDSITEColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetIDSITENull()
      Me(Me.tableTBL_EXC_CMDFOUR.IDSITEColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsIDSTATUTNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDSTATUTColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetIDSTATUTNull()
      Me(Me.tableTBL_EXC_CMDFOUR.IDSTATUTColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsIDNUMDOCNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDNUMDOCColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetIDNUMDOCNull()
      Me(Me.tableTBL_EXC_CMDFOUR.IDNUMDOCColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsIDMODEPAIEMENTNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDMODEPAIEMENTColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetIDMODEPAIEMENTNull()
      Me(Me.tableTBL_EXC_CMDFOUR.IDMODEPAIEMENTColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsIDDELAISPAIEMENTNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDDELAISPAIEMENTColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetIDDELAISPAIEMENTNull()
      Me(Me.tableTBL_EXC_CMDFOUR.IDDELAISPAIEMENTColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsIDTVANull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDTVAColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetIDTVANull()
      Me(Me.tableTBL_EXC_CMDFOUR.IDTVAColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsIDDEVISENull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDDEVISEColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetIDDEVISENull()
      Me(Me.tableTBL_EXC_CMDFOUR.IDDEVISEColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsCOMMENTNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.COMMENTColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetCOMMENTNull()
      Me(Me.tableTBL_EXC_CMDFOUR.COMMENTColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsREFFOURNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.REFFOURColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetREFFOURNull()
      Me(Me.tableTBL_EXC_CMDFOUR.REFFOURColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsDATECMDNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.DATECMDColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetDATECMDNull()
      Me(Me.tableTBL_EXC_CMDFOUR.DATECMDColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsDATELIMITENull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.DATELIMITEColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetDATELIMITENull()
      Me(Me.tableTBL_EXC_CMDFOUR.DATELIMITEColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsDATEECHEANCENull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.DATEECHEANCEColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetDATEECHEANCENull()
      Me(Me.tableTBL_EXC_CMDFOUR.DATEECHEANCEColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsIDUSER_DOCNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDUSER_DOCColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetIDUSER_DOCNull()
      Me(Me.tableTBL_EXC_CMDFOUR.IDUSER_DOCColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsIDUSER_STATUTNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDUSER_STATUTColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetIDUSER_STATUTNull()
      Me(Me.tableTBL_EXC_CMDFOUR.IDUSER_STATUTColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsDSTOCUSTOMERNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.DSTOCUSTOMERColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetDSTOCUSTOMERNull()
      Me(Me.tableTBL_EXC_CMDFOUR.DSTOCUSTOMERColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsIDEXC_CMDCLIENTNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDEXC_CMDCLIENTColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetIDEXC_CMDCLIENTNull()
      Me(Me.tableTBL_EXC_CMDFOUR.IDEXC_CMDCLIENTColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function Isuser_docNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.user_docColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub Setuser_docNull()
      Me(Me.tableTBL_EXC_CMDFOUR.user_docColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function Isuser_statutNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.user_statutColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub Setuser_statutNull()
      Me(Me.tableTBL_EXC_CMDFOUR.user_statutColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsIDNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetIDNull()
      Me(Me.tableTBL_EXC_CMDFOUR.IDColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsIDFORMATNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDFORMATColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetIDFORMATNull()
      Me(Me.tableTBL_EXC_CMDFOUR.IDFORMATColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsCRITICITENull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.CRITICITEColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetCRITICITENull()
      Me(Me.tableTBL_EXC_CMDFOUR.CRITICITEColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsSTATUTNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.STATUTColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetSTATUTNull()
      Me(Me.tableTBL_EXC_CMDFOUR.STATUTColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsISLINKEDWITHECRNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.ISLINKEDWITHECRColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetISLINKEDWITHECRNull()
      Me(Me.tableTBL_EXC_CMDFOUR.ISLINKEDWITHECRColumn) = Global.System.Convert.DBNull
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Function IsACKRECEIVEDNull() As Boolean
      Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.ACKRECEIVEDColumn)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub SetACKRECEIVEDNull()
      Me(Me.tableTBL_EXC_CMDFOUR.ACKRECEIVEDColumn) = Global.System.Convert.DBNull
    End Sub
  End Class
  
  '''<summary>
  '''Row event argument class
  '''</summary>
  <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
  Public Class TBL_EXC_CMDFOURRowChangeEvent
    Inherits Global.System.EventArgs
    
    Private eventRow As TBL_EXC_CMDFOURRow
    
    Private eventAction As Global.System.Data.DataRowAction
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New(ByVal row As TBL_EXC_CMDFOURRow, ByVal action As Global.System.Data.DataRowAction)
      MyBase.New
      Me.eventRow = row
      Me.eventAction = action
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property Row() As TBL_EXC_CMDFOURRow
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
