Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DTS_Exc_LgnCmdFour"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class DTS_Exc_LgnCmdFour
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_EXC_LGNCMDFOUR As TBL_EXC_LGNCMDFOURDataTable
    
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
            If (Not (ds.Tables("TBL_EXC_LGNCMDFOUR")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_EXC_LGNCMDFOURDataTable(ds.Tables("TBL_EXC_LGNCMDFOUR")))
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
    Public ReadOnly Property TBL_EXC_LGNCMDFOUR() As TBL_EXC_LGNCMDFOURDataTable
        Get
            Return Me.tableTBL_EXC_LGNCMDFOUR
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
        Dim cln As DTS_Exc_LgnCmdFour = CType(MyBase.Clone,DTS_Exc_LgnCmdFour)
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
            If (Not (ds.Tables("TBL_EXC_LGNCMDFOUR")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_EXC_LGNCMDFOURDataTable(ds.Tables("TBL_EXC_LGNCMDFOUR")))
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
        Me.tableTBL_EXC_LGNCMDFOUR = CType(MyBase.Tables("TBL_EXC_LGNCMDFOUR"),TBL_EXC_LGNCMDFOURDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_EXC_LGNCMDFOUR) Is Nothing) Then
                Me.tableTBL_EXC_LGNCMDFOUR.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DTS_Exc_LgnCmdFour"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_EXC_LGNCMDFOUR = New TBL_EXC_LGNCMDFOURDataTable()
        MyBase.Tables.Add(Me.tableTBL_EXC_LGNCMDFOUR)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_EXC_LGNCMDFOUR() As Boolean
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
        Dim ds As DTS_Exc_LgnCmdFour = New DTS_Exc_LgnCmdFour()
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
    
    Public Delegate Sub TBL_EXC_LGNCMDFOURRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_EXC_LGNCMDFOURRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class TBL_EXC_LGNCMDFOURDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnIDREF As Global.System.Data.DataColumn
        
        Private columnIDCOND As Global.System.Data.DataColumn
        
        Private columnIDDEPOTRECE As Global.System.Data.DataColumn
        
        Private columnIDINCOTERM As Global.System.Data.DataColumn
        
        Private columnIDDEVISE As Global.System.Data.DataColumn
        
        Private columnCOMMENT As Global.System.Data.DataColumn
        
        Private columnEXCHANGERATEDATE As Global.System.Data.DataColumn
        
        Private columnPRIXEXCHANGE As Global.System.Data.DataColumn
        
        Private columnIDEXC_LGNCMDCLIENT As Global.System.Data.DataColumn
        
        Private columnPN As Global.System.Data.DataColumn
        
        Private columnDESCRIPTION As Global.System.Data.DataColumn
        
        Private columnIDCONDRECEIVING As Global.System.Data.DataColumn
        
        Private columnEXPECTEDSERIAL As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_EXC_LGNCMDFOUR"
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
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDREFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDREF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCONDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCOND
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDDEPOTRECEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDEPOTRECE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDINCOTERMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDINCOTERM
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
        Public ReadOnly Property EXCHANGERATEDATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEXCHANGERATEDATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRIXEXCHANGEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIXEXCHANGE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDEXC_LGNCMDCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDEXC_LGNCMDCLIENT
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
        Public ReadOnly Property IDCONDRECEIVINGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCONDRECEIVING
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EXPECTEDSERIALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEXPECTEDSERIAL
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_EXC_LGNCMDFOURRow
            Get
                Return CType(Me.Rows(index),TBL_EXC_LGNCMDFOURRow)
            End Get
        End Property
        
        Public Event TBL_EXC_LGNCMDFOURRowChanging As TBL_EXC_LGNCMDFOURRowChangeEventHandler
        
        Public Event TBL_EXC_LGNCMDFOURRowChanged As TBL_EXC_LGNCMDFOURRowChangeEventHandler
        
        Public Event TBL_EXC_LGNCMDFOURRowDeleting As TBL_EXC_LGNCMDFOURRowChangeEventHandler
        
        Public Event TBL_EXC_LGNCMDFOURRowDeleted As TBL_EXC_LGNCMDFOURRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_EXC_LGNCMDFOURRow(ByVal row As TBL_EXC_LGNCMDFOURRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_EXC_LGNCMDFOURRow(ByVal ID As Integer, ByVal IDREF As Integer, ByVal IDCOND As Integer, ByVal IDDEPOTRECE As Integer, ByVal IDINCOTERM As Integer, ByVal IDDEVISE As Integer, ByVal COMMENT As String, ByVal EXCHANGERATEDATE As Date, ByVal PRIXEXCHANGE As Decimal, ByVal IDEXC_LGNCMDCLIENT As Integer, ByVal PN As String, ByVal DESCRIPTION As String, ByVal IDCONDRECEIVING As Integer, ByVal EXPECTEDSERIAL As String) As TBL_EXC_LGNCMDFOURRow
            Dim rowTBL_EXC_LGNCMDFOURRow As TBL_EXC_LGNCMDFOURRow = CType(Me.NewRow,TBL_EXC_LGNCMDFOURRow)
            Dim columnValuesArray() As Object = New Object() {ID, IDREF, IDCOND, IDDEPOTRECE, IDINCOTERM, IDDEVISE, COMMENT, EXCHANGERATEDATE, PRIXEXCHANGE, IDEXC_LGNCMDCLIENT, PN, DESCRIPTION, IDCONDRECEIVING, EXPECTEDSERIAL}
            rowTBL_EXC_LGNCMDFOURRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_EXC_LGNCMDFOURRow)
            Return rowTBL_EXC_LGNCMDFOURRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_EXC_LGNCMDFOURDataTable = CType(MyBase.Clone,TBL_EXC_LGNCMDFOURDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_EXC_LGNCMDFOURDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnIDREF = MyBase.Columns("IDREF")
            Me.columnIDCOND = MyBase.Columns("IDCOND")
            Me.columnIDDEPOTRECE = MyBase.Columns("IDDEPOTRECE")
            Me.columnIDINCOTERM = MyBase.Columns("IDINCOTERM")
            Me.columnIDDEVISE = MyBase.Columns("IDDEVISE")
            Me.columnCOMMENT = MyBase.Columns("COMMENT")
            Me.columnEXCHANGERATEDATE = MyBase.Columns("EXCHANGERATEDATE")
            Me.columnPRIXEXCHANGE = MyBase.Columns("PRIXEXCHANGE")
            Me.columnIDEXC_LGNCMDCLIENT = MyBase.Columns("IDEXC_LGNCMDCLIENT")
            Me.columnPN = MyBase.Columns("PN")
            Me.columnDESCRIPTION = MyBase.Columns("DESCRIPTION")
            Me.columnIDCONDRECEIVING = MyBase.Columns("IDCONDRECEIVING")
            Me.columnEXPECTEDSERIAL = MyBase.Columns("EXPECTEDSERIAL")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnIDREF = New Global.System.Data.DataColumn("IDREF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDREF)
            Me.columnIDCOND = New Global.System.Data.DataColumn("IDCOND", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCOND)
            Me.columnIDDEPOTRECE = New Global.System.Data.DataColumn("IDDEPOTRECE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDEPOTRECE)
            Me.columnIDINCOTERM = New Global.System.Data.DataColumn("IDINCOTERM", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDINCOTERM)
            Me.columnIDDEVISE = New Global.System.Data.DataColumn("IDDEVISE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDEVISE)
            Me.columnCOMMENT = New Global.System.Data.DataColumn("COMMENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMMENT)
            Me.columnEXCHANGERATEDATE = New Global.System.Data.DataColumn("EXCHANGERATEDATE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEXCHANGERATEDATE)
            Me.columnPRIXEXCHANGE = New Global.System.Data.DataColumn("PRIXEXCHANGE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIXEXCHANGE)
            Me.columnIDEXC_LGNCMDCLIENT = New Global.System.Data.DataColumn("IDEXC_LGNCMDCLIENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDEXC_LGNCMDCLIENT)
            Me.columnPN = New Global.System.Data.DataColumn("PN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPN)
            Me.columnDESCRIPTION = New Global.System.Data.DataColumn("DESCRIPTION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPTION)
            Me.columnIDCONDRECEIVING = New Global.System.Data.DataColumn("IDCONDRECEIVING", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCONDRECEIVING)
            Me.columnEXPECTEDSERIAL = New Global.System.Data.DataColumn("EXPECTEDSERIAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEXPECTEDSERIAL)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_EXC_LGNCMDFOURRow() As TBL_EXC_LGNCMDFOURRow
            Return CType(Me.NewRow,TBL_EXC_LGNCMDFOURRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_EXC_LGNCMDFOURRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_EXC_LGNCMDFOURRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_EXC_LGNCMDFOURRowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_LGNCMDFOURRowChanged(Me, New TBL_EXC_LGNCMDFOURRowChangeEvent(CType(e.Row,TBL_EXC_LGNCMDFOURRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_EXC_LGNCMDFOURRowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_LGNCMDFOURRowChanging(Me, New TBL_EXC_LGNCMDFOURRowChangeEvent(CType(e.Row,TBL_EXC_LGNCMDFOURRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_EXC_LGNCMDFOURRowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_LGNCMDFOURRowDeleted(Me, New TBL_EXC_LGNCMDFOURRowChangeEvent(CType(e.Row,TBL_EXC_LGNCMDFOURRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_EXC_LGNCMDFOURRowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_LGNCMDFOURRowDeleting(Me, New TBL_EXC_LGNCMDFOURRowChangeEvent(CType(e.Row,TBL_EXC_LGNCMDFOURRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_EXC_LGNCMDFOURRow(ByVal row As TBL_EXC_LGNCMDFOURRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_Exc_LgnCmdFour = New DTS_Exc_LgnCmdFour()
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
            attribute2.FixedValue = "TBL_EXC_LGNCMDFOURDataTable"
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
    Public Class TBL_EXC_LGNCMDFOURRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_EXC_LGNCMDFOUR As TBL_EXC_LGNCMDFOURDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_EXC_LGNCMDFOUR = CType(Me.Table,TBL_EXC_LGNCMDFOURDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_EXC_LGNCMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDREF() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.IDREFColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDREF' dans la table 'TBL_EXC_LGNCMDFOUR' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.IDREFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCOND() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.IDCONDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCOND' dans la table 'TBL_EXC_LGNCMDFOUR' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.IDCONDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDEPOTRECE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.IDDEPOTRECEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEPOTRECE' dans la table 'TBL_EXC_LGNCMDFOUR' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.IDDEPOTRECEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDINCOTERM() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.IDINCOTERMColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDINCOTERM' dans la table 'TBL_EXC_LGNCMDFOUR' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.IDINCOTERMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDEVISE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.IDDEVISEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEVISE' dans la table 'TBL_EXC_LGNCMDFOUR' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.IDDEVISEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMMENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.COMMENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMMENT' dans la table 'TBL_EXC_LGNCMDFOUR' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.COMMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EXCHANGERATEDATE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.EXCHANGERATEDATEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'EXCHANGERATEDATE' dans la table 'TBL_EXC_LGNCMDFOU"& _ 
                            "R' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.EXCHANGERATEDATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIXEXCHANGE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.PRIXEXCHANGEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIXEXCHANGE' dans la table 'TBL_EXC_LGNCMDFOUR' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.PRIXEXCHANGEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDEXC_LGNCMDCLIENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.IDEXC_LGNCMDCLIENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDEXC_LGNCMDCLIENT' dans la table 'TBL_EXC_LGNCMDF"& _ 
                            "OUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.IDEXC_LGNCMDCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.PNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PN' dans la table 'TBL_EXC_LGNCMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.PNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIPTION() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.DESCRIPTIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DESCRIPTION' dans la table 'TBL_EXC_LGNCMDFOUR' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.DESCRIPTIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCONDRECEIVING() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.IDCONDRECEIVINGColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCONDRECEIVING' dans la table 'TBL_EXC_LGNCMDFOUR"& _ 
                            "' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.IDCONDRECEIVINGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EXPECTEDSERIAL() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.EXPECTEDSERIALColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'EXPECTEDSERIAL' dans la table 'TBL_EXC_LGNCMDFOUR'"& _ 
                            " est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.EXPECTEDSERIALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDREFNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.IDREFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDREFNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.IDREFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCONDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.IDCONDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCONDNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.IDCONDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEPOTRECENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.IDDEPOTRECEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEPOTRECENull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.IDDEPOTRECEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDINCOTERMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.IDINCOTERMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDINCOTERMNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.IDINCOTERMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEVISENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.IDDEVISEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEVISENull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.IDDEVISEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.COMMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMMENTNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.COMMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEXCHANGERATEDATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.EXCHANGERATEDATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEXCHANGERATEDATENull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.EXCHANGERATEDATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIXEXCHANGENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.PRIXEXCHANGEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIXEXCHANGENull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.PRIXEXCHANGEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDEXC_LGNCMDCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.IDEXC_LGNCMDCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDEXC_LGNCMDCLIENTNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.IDEXC_LGNCMDCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.PNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPNNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.PNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIPTIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.DESCRIPTIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIPTIONNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.DESCRIPTIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCONDRECEIVINGNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.IDCONDRECEIVINGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCONDRECEIVINGNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.IDCONDRECEIVINGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEXPECTEDSERIALNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.EXPECTEDSERIALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEXPECTEDSERIALNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.EXPECTEDSERIALColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_EXC_LGNCMDFOURRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_EXC_LGNCMDFOURRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_EXC_LGNCMDFOURRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_EXC_LGNCMDFOURRow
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
