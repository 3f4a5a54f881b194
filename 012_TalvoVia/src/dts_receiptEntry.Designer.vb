'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dts_receiptEntry"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dts_receiptEntry
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_LGNE As TBL_LGNEDataTable
    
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
            If (Not (ds.Tables("TBL_LGNE")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_LGNEDataTable(ds.Tables("TBL_LGNE")))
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
    Public ReadOnly Property TBL_LGNE() As TBL_LGNEDataTable
        Get
            Return Me.tableTBL_LGNE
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
        Dim cln As dts_receiptEntry = CType(MyBase.Clone,dts_receiptEntry)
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
            If (Not (ds.Tables("TBL_LGNE")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_LGNEDataTable(ds.Tables("TBL_LGNE")))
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
        Me.tableTBL_LGNE = CType(MyBase.Tables("TBL_LGNE"),TBL_LGNEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_LGNE) Is Nothing) Then
                Me.tableTBL_LGNE.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dts_receiptEntry"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_LGNE = New TBL_LGNEDataTable()
        MyBase.Tables.Add(Me.tableTBL_LGNE)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_LGNE() As Boolean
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
        Dim ds As dts_receiptEntry = New dts_receiptEntry()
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
    
    Public Delegate Sub TBL_LGNERowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_LGNERowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class TBL_LGNEDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnIDLGNE As Global.System.Data.DataColumn
        
        Private columnIDUOM As Global.System.Data.DataColumn
        
        Private columnIDREF As Global.System.Data.DataColumn
        
        Private columnSERIALISE As Global.System.Data.DataColumn
        
        Private columnIDCOND As Global.System.Data.DataColumn
        
        Private columnIDDEPOT As Global.System.Data.DataColumn
        
        Private columnIDDEVISE As Global.System.Data.DataColumn
        
        Private columnISDISCREPANCY As Global.System.Data.DataColumn
        
        Private columnIDDISCREPANCY As Global.System.Data.DataColumn
        
        Private columnIDINSPECTIONLIST As Global.System.Data.DataColumn
        
        Private columnIDRECE As Global.System.Data.DataColumn
        
        Private columnIDSITE As Global.System.Data.DataColumn
        
        Private columnLGNESTATUS As Global.System.Data.DataColumn
        
        Private columnPN As Global.System.Data.DataColumn
        
        Private columnDESCRIPTION As Global.System.Data.DataColumn
        
        Private columnFAMILLE As Global.System.Data.DataColumn
        
        Private columnNHA As Global.System.Data.DataColumn
        
        Private columnFABRICANT As Global.System.Data.DataColumn
        
        Private columnATA As Global.System.Data.DataColumn
        
        Private columnQTE As Global.System.Data.DataColumn
        
        Private columnQTEUOMBASE As Global.System.Data.DataColumn
        
        Private columnUOMBASE As Global.System.Data.DataColumn
        
        Private columnQTESHIPPED As Global.System.Data.DataColumn
        
        Private columnQTESTOCK As Global.System.Data.DataColumn
        
        Private columnQTEBOOKED As Global.System.Data.DataColumn
        
        Private columnQTEDISPO As Global.System.Data.DataColumn
        
        Private columnPRIX As Global.System.Data.DataColumn
        
        Private columnDISCREPANCY As Global.System.Data.DataColumn
        
        Private columnSN As Global.System.Data.DataColumn
        
        Private columnBN As Global.System.Data.DataColumn
        
        Private columnINTERNALNUMBER As Global.System.Data.DataColumn
        
        Private columnDATEFAB As Global.System.Data.DataColumn
        
        Private columnDATEPEREMPTION As Global.System.Data.DataColumn
        
        Private columnDATESORTIE As Global.System.Data.DataColumn
        
        Private columnAMDT As Global.System.Data.DataColumn
        
        Private columnCSN As Global.System.Data.DataColumn
        
        Private columnTSN As Global.System.Data.DataColumn
        
        Private columnCSO As Global.System.Data.DataColumn
        
        Private columnTSO As Global.System.Data.DataColumn
        
        Private columnWARRANTY_MONTH As Global.System.Data.DataColumn
        
        Private columnWARRANTY_HOURS As Global.System.Data.DataColumn
        
        Private columnWARRANTY_CYCLES As Global.System.Data.DataColumn
        
        Private columnAVAILABLEFORSALE As Global.System.Data.DataColumn
        
        Private columnNUMDOC As Global.System.Data.DataColumn
        
        Private columnDATERECE As Global.System.Data.DataColumn
        
        Private columnTYPEE As Global.System.Data.DataColumn
        
        Private columnRFSITE As Global.System.Data.DataColumn
        
        Private columnDATEPHYSICALLYRECEIVED As Global.System.Data.DataColumn
        
        Private columnBILLOFENTRY As Global.System.Data.DataColumn
        
        Private columnSUPPLIERCOC As Global.System.Data.DataColumn
        
        Private columnAWB As Global.System.Data.DataColumn
        
        Private columnIMPORTDOCUMENT As Global.System.Data.DataColumn
        
        Private columnDATEDOCDOUANE As Global.System.Data.DataColumn
        
        Private columnORIGIN_ORDER As Global.System.Data.DataColumn
        
        Private columnORIGIN_TIERS As Global.System.Data.DataColumn
        
        Private columnDEST_ORDER As Global.System.Data.DataColumn
        
        Private columnDEST_TIERS As Global.System.Data.DataColumn
        
        Private columnDEST_DISTRIBUTOR As Global.System.Data.DataColumn
        
        Private columnIDLGNCMDCLIENT_PILOTERESA As Global.System.Data.DataColumn
        
        Private columnQTERESE_PILOTERESA As Global.System.Data.DataColumn
        
        Private columnQTERESTEARESERVER_PILOTERESA As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_LGNE"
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
        Public ReadOnly Property IDLGNEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDLGNE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDUOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDUOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDREFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDREF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SERIALISEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSERIALISE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCONDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCOND
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDDEPOTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDEPOT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDDEVISEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDEVISE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ISDISCREPANCYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnISDISCREPANCY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDDISCREPANCYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDISCREPANCY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDINSPECTIONLISTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDINSPECTIONLIST
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDRECEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDRECE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDSITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDSITE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LGNESTATUSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLGNESTATUS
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
        Public ReadOnly Property FAMILLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAMILLE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NHAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNHA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FABRICANTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFABRICANT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ATAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnATA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTEUOMBASEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTEUOMBASE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UOMBASEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUOMBASE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTESHIPPEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTESHIPPED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTESTOCKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTESTOCK
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTEBOOKEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTEBOOKED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTEDISPOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTEDISPO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRIXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DISCREPANCYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDISCREPANCY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property INTERNALNUMBERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnINTERNALNUMBER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATEFABColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATEFAB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATEPEREMPTIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATEPEREMPTION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATESORTIEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATESORTIE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AMDTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAMDT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CSNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCSN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TSNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTSN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CSOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCSO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TSOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTSO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WARRANTY_MONTHColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWARRANTY_MONTH
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WARRANTY_HOURSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWARRANTY_HOURS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WARRANTY_CYCLESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWARRANTY_CYCLES
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AVAILABLEFORSALEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAVAILABLEFORSALE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUMDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMDOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATERECEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATERECE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TYPEEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTYPEE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RFSITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRFSITE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATEPHYSICALLYRECEIVEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATEPHYSICALLYRECEIVED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BILLOFENTRYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBILLOFENTRY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SUPPLIERCOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSUPPLIERCOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AWBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAWB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IMPORTDOCUMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIMPORTDOCUMENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATEDOCDOUANEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATEDOCDOUANE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ORIGIN_ORDERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnORIGIN_ORDER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ORIGIN_TIERSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnORIGIN_TIERS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DEST_ORDERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDEST_ORDER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DEST_TIERSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDEST_TIERS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DEST_DISTRIBUTORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDEST_DISTRIBUTOR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDLGNCMDCLIENT_PILOTERESAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDLGNCMDCLIENT_PILOTERESA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTERESE_PILOTERESAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTERESE_PILOTERESA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTERESTEARESERVER_PILOTERESAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTERESTEARESERVER_PILOTERESA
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_LGNERow
            Get
                Return CType(Me.Rows(index),TBL_LGNERow)
            End Get
        End Property
        
        Public Event TBL_LGNERowChanging As TBL_LGNERowChangeEventHandler
        
        Public Event TBL_LGNERowChanged As TBL_LGNERowChangeEventHandler
        
        Public Event TBL_LGNERowDeleting As TBL_LGNERowChangeEventHandler
        
        Public Event TBL_LGNERowDeleted As TBL_LGNERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_LGNERow(ByVal row As TBL_LGNERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_LGNERow( _
                    ByVal IDLGNE As Integer,  _
                    ByVal IDUOM As Integer,  _
                    ByVal IDREF As Integer,  _
                    ByVal SERIALISE As Boolean,  _
                    ByVal IDCOND As Integer,  _
                    ByVal IDDEPOT As Integer,  _
                    ByVal IDDEVISE As Integer,  _
                    ByVal ISDISCREPANCY As Boolean,  _
                    ByVal IDDISCREPANCY As Integer,  _
                    ByVal IDINSPECTIONLIST As Integer,  _
                    ByVal IDRECE As Integer,  _
                    ByVal IDSITE As Integer,  _
                    ByVal LGNESTATUS As String,  _
                    ByVal PN As String,  _
                    ByVal DESCRIPTION As String,  _
                    ByVal FAMILLE As String,  _
                    ByVal NHA As String,  _
                    ByVal FABRICANT As String,  _
                    ByVal ATA As String,  _
                    ByVal QTE As Decimal,  _
                    ByVal QTEUOMBASE As Decimal,  _
                    ByVal UOMBASE As String,  _
                    ByVal QTESHIPPED As Integer,  _
                    ByVal QTESTOCK As Decimal,  _
                    ByVal QTEBOOKED As Integer,  _
                    ByVal QTEDISPO As Integer,  _
                    ByVal PRIX As Decimal,  _
                    ByVal DISCREPANCY As String,  _
                    ByVal SN As String,  _
                    ByVal BN As String,  _
                    ByVal INTERNALNUMBER As String,  _
                    ByVal DATEFAB As Date,  _
                    ByVal DATEPEREMPTION As Date,  _
                    ByVal DATESORTIE As Date,  _
                    ByVal AMDT As String,  _
                    ByVal CSN As Integer,  _
                    ByVal TSN As Integer,  _
                    ByVal CSO As Integer,  _
                    ByVal TSO As Integer,  _
                    ByVal WARRANTY_MONTH As Integer,  _
                    ByVal WARRANTY_HOURS As Integer,  _
                    ByVal WARRANTY_CYCLES As Integer,  _
                    ByVal AVAILABLEFORSALE As Boolean,  _
                    ByVal NUMDOC As String,  _
                    ByVal DATERECE As Date,  _
                    ByVal TYPEE As String,  _
                    ByVal RFSITE As String,  _
                    ByVal DATEPHYSICALLYRECEIVED As Date,  _
                    ByVal BILLOFENTRY As String,  _
                    ByVal SUPPLIERCOC As String,  _
                    ByVal AWB As String,  _
                    ByVal IMPORTDOCUMENT As String,  _
                    ByVal DATEDOCDOUANE As Date,  _
                    ByVal ORIGIN_ORDER As String,  _
                    ByVal ORIGIN_TIERS As String,  _
                    ByVal DEST_ORDER As String,  _
                    ByVal DEST_TIERS As String,  _
                    ByVal DEST_DISTRIBUTOR As String,  _
                    ByVal IDLGNCMDCLIENT_PILOTERESA As Integer,  _
                    ByVal QTERESE_PILOTERESA As Decimal,  _
                    ByVal QTERESTEARESERVER_PILOTERESA As Decimal) As TBL_LGNERow
            Dim rowTBL_LGNERow As TBL_LGNERow = CType(Me.NewRow,TBL_LGNERow)
            Dim columnValuesArray() As Object = New Object() {IDLGNE, IDUOM, IDREF, SERIALISE, IDCOND, IDDEPOT, IDDEVISE, ISDISCREPANCY, IDDISCREPANCY, IDINSPECTIONLIST, IDRECE, IDSITE, LGNESTATUS, PN, DESCRIPTION, FAMILLE, NHA, FABRICANT, ATA, QTE, QTEUOMBASE, UOMBASE, QTESHIPPED, QTESTOCK, QTEBOOKED, QTEDISPO, PRIX, DISCREPANCY, SN, BN, INTERNALNUMBER, DATEFAB, DATEPEREMPTION, DATESORTIE, AMDT, CSN, TSN, CSO, TSO, WARRANTY_MONTH, WARRANTY_HOURS, WARRANTY_CYCLES, AVAILABLEFORSALE, NUMDOC, DATERECE, TYPEE, RFSITE, DATEPHYSICALLYRECEIVED, BILLOFENTRY, SUPPLIERCOC, AWB, IMPORTDOCUMENT, DATEDOCDOUANE, ORIGIN_ORDER, ORIGIN_TIERS, DEST_ORDER, DEST_TIERS, DEST_DISTRIBUTOR, IDLGNCMDCLIENT_PILOTERESA, QTERESE_PILOTERESA, QTERESTEARESERVER_PILOTERESA}
            rowTBL_LGNERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_LGNERow)
            Return rowTBL_LGNERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_LGNEDataTable = CType(MyBase.Clone,TBL_LGNEDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_LGNEDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIDLGNE = MyBase.Columns("IDLGNE")
            Me.columnIDUOM = MyBase.Columns("IDUOM")
            Me.columnIDREF = MyBase.Columns("IDREF")
            Me.columnSERIALISE = MyBase.Columns("SERIALISE")
            Me.columnIDCOND = MyBase.Columns("IDCOND")
            Me.columnIDDEPOT = MyBase.Columns("IDDEPOT")
            Me.columnIDDEVISE = MyBase.Columns("IDDEVISE")
            Me.columnISDISCREPANCY = MyBase.Columns("ISDISCREPANCY")
            Me.columnIDDISCREPANCY = MyBase.Columns("IDDISCREPANCY")
            Me.columnIDINSPECTIONLIST = MyBase.Columns("IDINSPECTIONLIST")
            Me.columnIDRECE = MyBase.Columns("IDRECE")
            Me.columnIDSITE = MyBase.Columns("IDSITE")
            Me.columnLGNESTATUS = MyBase.Columns("LGNESTATUS")
            Me.columnPN = MyBase.Columns("PN")
            Me.columnDESCRIPTION = MyBase.Columns("DESCRIPTION")
            Me.columnFAMILLE = MyBase.Columns("FAMILLE")
            Me.columnNHA = MyBase.Columns("NHA")
            Me.columnFABRICANT = MyBase.Columns("FABRICANT")
            Me.columnATA = MyBase.Columns("ATA")
            Me.columnQTE = MyBase.Columns("QTE")
            Me.columnQTEUOMBASE = MyBase.Columns("QTEUOMBASE")
            Me.columnUOMBASE = MyBase.Columns("UOMBASE")
            Me.columnQTESHIPPED = MyBase.Columns("QTESHIPPED")
            Me.columnQTESTOCK = MyBase.Columns("QTESTOCK")
            Me.columnQTEBOOKED = MyBase.Columns("QTEBOOKED")
            Me.columnQTEDISPO = MyBase.Columns("QTEDISPO")
            Me.columnPRIX = MyBase.Columns("PRIX")
            Me.columnDISCREPANCY = MyBase.Columns("DISCREPANCY")
            Me.columnSN = MyBase.Columns("SN")
            Me.columnBN = MyBase.Columns("BN")
            Me.columnINTERNALNUMBER = MyBase.Columns("INTERNALNUMBER")
            Me.columnDATEFAB = MyBase.Columns("DATEFAB")
            Me.columnDATEPEREMPTION = MyBase.Columns("DATEPEREMPTION")
            Me.columnDATESORTIE = MyBase.Columns("DATESORTIE")
            Me.columnAMDT = MyBase.Columns("AMDT")
            Me.columnCSN = MyBase.Columns("CSN")
            Me.columnTSN = MyBase.Columns("TSN")
            Me.columnCSO = MyBase.Columns("CSO")
            Me.columnTSO = MyBase.Columns("TSO")
            Me.columnWARRANTY_MONTH = MyBase.Columns("WARRANTY_MONTH")
            Me.columnWARRANTY_HOURS = MyBase.Columns("WARRANTY_HOURS")
            Me.columnWARRANTY_CYCLES = MyBase.Columns("WARRANTY_CYCLES")
            Me.columnAVAILABLEFORSALE = MyBase.Columns("AVAILABLEFORSALE")
            Me.columnNUMDOC = MyBase.Columns("NUMDOC")
            Me.columnDATERECE = MyBase.Columns("DATERECE")
            Me.columnTYPEE = MyBase.Columns("TYPEE")
            Me.columnRFSITE = MyBase.Columns("RFSITE")
            Me.columnDATEPHYSICALLYRECEIVED = MyBase.Columns("DATEPHYSICALLYRECEIVED")
            Me.columnBILLOFENTRY = MyBase.Columns("BILLOFENTRY")
            Me.columnSUPPLIERCOC = MyBase.Columns("SUPPLIERCOC")
            Me.columnAWB = MyBase.Columns("AWB")
            Me.columnIMPORTDOCUMENT = MyBase.Columns("IMPORTDOCUMENT")
            Me.columnDATEDOCDOUANE = MyBase.Columns("DATEDOCDOUANE")
            Me.columnORIGIN_ORDER = MyBase.Columns("ORIGIN_ORDER")
            Me.columnORIGIN_TIERS = MyBase.Columns("ORIGIN_TIERS")
            Me.columnDEST_ORDER = MyBase.Columns("DEST_ORDER")
            Me.columnDEST_TIERS = MyBase.Columns("DEST_TIERS")
            Me.columnDEST_DISTRIBUTOR = MyBase.Columns("DEST_DISTRIBUTOR")
            Me.columnIDLGNCMDCLIENT_PILOTERESA = MyBase.Columns("IDLGNCMDCLIENT_PILOTERESA")
            Me.columnQTERESE_PILOTERESA = MyBase.Columns("QTERESE_PILOTERESA")
            Me.columnQTERESTEARESERVER_PILOTERESA = MyBase.Columns("QTERESTEARESERVER_PILOTERESA")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIDLGNE = New Global.System.Data.DataColumn("IDLGNE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDLGNE)
            Me.columnIDUOM = New Global.System.Data.DataColumn("IDUOM", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDUOM)
            Me.columnIDREF = New Global.System.Data.DataColumn("IDREF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDREF)
            Me.columnSERIALISE = New Global.System.Data.DataColumn("SERIALISE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSERIALISE)
            Me.columnIDCOND = New Global.System.Data.DataColumn("IDCOND", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCOND)
            Me.columnIDDEPOT = New Global.System.Data.DataColumn("IDDEPOT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDEPOT)
            Me.columnIDDEVISE = New Global.System.Data.DataColumn("IDDEVISE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDEVISE)
            Me.columnISDISCREPANCY = New Global.System.Data.DataColumn("ISDISCREPANCY", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnISDISCREPANCY)
            Me.columnIDDISCREPANCY = New Global.System.Data.DataColumn("IDDISCREPANCY", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDISCREPANCY)
            Me.columnIDINSPECTIONLIST = New Global.System.Data.DataColumn("IDINSPECTIONLIST", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDINSPECTIONLIST)
            Me.columnIDRECE = New Global.System.Data.DataColumn("IDRECE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDRECE)
            Me.columnIDSITE = New Global.System.Data.DataColumn("IDSITE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDSITE)
            Me.columnLGNESTATUS = New Global.System.Data.DataColumn("LGNESTATUS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLGNESTATUS)
            Me.columnPN = New Global.System.Data.DataColumn("PN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPN)
            Me.columnDESCRIPTION = New Global.System.Data.DataColumn("DESCRIPTION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPTION)
            Me.columnFAMILLE = New Global.System.Data.DataColumn("FAMILLE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFAMILLE)
            Me.columnNHA = New Global.System.Data.DataColumn("NHA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNHA)
            Me.columnFABRICANT = New Global.System.Data.DataColumn("FABRICANT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFABRICANT)
            Me.columnATA = New Global.System.Data.DataColumn("ATA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnATA)
            Me.columnQTE = New Global.System.Data.DataColumn("QTE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTE)
            Me.columnQTEUOMBASE = New Global.System.Data.DataColumn("QTEUOMBASE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTEUOMBASE)
            Me.columnUOMBASE = New Global.System.Data.DataColumn("UOMBASE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUOMBASE)
            Me.columnQTESHIPPED = New Global.System.Data.DataColumn("QTESHIPPED", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTESHIPPED)
            Me.columnQTESTOCK = New Global.System.Data.DataColumn("QTESTOCK", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTESTOCK)
            Me.columnQTEBOOKED = New Global.System.Data.DataColumn("QTEBOOKED", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTEBOOKED)
            Me.columnQTEDISPO = New Global.System.Data.DataColumn("QTEDISPO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTEDISPO)
            Me.columnPRIX = New Global.System.Data.DataColumn("PRIX", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIX)
            Me.columnDISCREPANCY = New Global.System.Data.DataColumn("DISCREPANCY", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDISCREPANCY)
            Me.columnSN = New Global.System.Data.DataColumn("SN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSN)
            Me.columnBN = New Global.System.Data.DataColumn("BN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBN)
            Me.columnINTERNALNUMBER = New Global.System.Data.DataColumn("INTERNALNUMBER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINTERNALNUMBER)
            Me.columnDATEFAB = New Global.System.Data.DataColumn("DATEFAB", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATEFAB)
            Me.columnDATEPEREMPTION = New Global.System.Data.DataColumn("DATEPEREMPTION", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATEPEREMPTION)
            Me.columnDATESORTIE = New Global.System.Data.DataColumn("DATESORTIE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATESORTIE)
            Me.columnAMDT = New Global.System.Data.DataColumn("AMDT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAMDT)
            Me.columnCSN = New Global.System.Data.DataColumn("CSN", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCSN)
            Me.columnTSN = New Global.System.Data.DataColumn("TSN", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTSN)
            Me.columnCSO = New Global.System.Data.DataColumn("CSO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCSO)
            Me.columnTSO = New Global.System.Data.DataColumn("TSO", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTSO)
            Me.columnWARRANTY_MONTH = New Global.System.Data.DataColumn("WARRANTY_MONTH", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWARRANTY_MONTH)
            Me.columnWARRANTY_HOURS = New Global.System.Data.DataColumn("WARRANTY_HOURS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWARRANTY_HOURS)
            Me.columnWARRANTY_CYCLES = New Global.System.Data.DataColumn("WARRANTY_CYCLES", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWARRANTY_CYCLES)
            Me.columnAVAILABLEFORSALE = New Global.System.Data.DataColumn("AVAILABLEFORSALE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAVAILABLEFORSALE)
            Me.columnNUMDOC = New Global.System.Data.DataColumn("NUMDOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMDOC)
            Me.columnDATERECE = New Global.System.Data.DataColumn("DATERECE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATERECE)
            Me.columnTYPEE = New Global.System.Data.DataColumn("TYPEE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTYPEE)
            Me.columnRFSITE = New Global.System.Data.DataColumn("RFSITE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRFSITE)
            Me.columnDATEPHYSICALLYRECEIVED = New Global.System.Data.DataColumn("DATEPHYSICALLYRECEIVED", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATEPHYSICALLYRECEIVED)
            Me.columnBILLOFENTRY = New Global.System.Data.DataColumn("BILLOFENTRY", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBILLOFENTRY)
            Me.columnSUPPLIERCOC = New Global.System.Data.DataColumn("SUPPLIERCOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSUPPLIERCOC)
            Me.columnAWB = New Global.System.Data.DataColumn("AWB", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAWB)
            Me.columnIMPORTDOCUMENT = New Global.System.Data.DataColumn("IMPORTDOCUMENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIMPORTDOCUMENT)
            Me.columnDATEDOCDOUANE = New Global.System.Data.DataColumn("DATEDOCDOUANE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATEDOCDOUANE)
            Me.columnORIGIN_ORDER = New Global.System.Data.DataColumn("ORIGIN_ORDER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORIGIN_ORDER)
            Me.columnORIGIN_TIERS = New Global.System.Data.DataColumn("ORIGIN_TIERS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnORIGIN_TIERS)
            Me.columnDEST_ORDER = New Global.System.Data.DataColumn("DEST_ORDER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDEST_ORDER)
            Me.columnDEST_TIERS = New Global.System.Data.DataColumn("DEST_TIERS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDEST_TIERS)
            Me.columnDEST_DISTRIBUTOR = New Global.System.Data.DataColumn("DEST_DISTRIBUTOR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDEST_DISTRIBUTOR)
            Me.columnIDLGNCMDCLIENT_PILOTERESA = New Global.System.Data.DataColumn("IDLGNCMDCLIENT_PILOTERESA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDLGNCMDCLIENT_PILOTERESA)
            Me.columnQTERESE_PILOTERESA = New Global.System.Data.DataColumn("QTERESE_PILOTERESA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTERESE_PILOTERESA)
            Me.columnQTERESTEARESERVER_PILOTERESA = New Global.System.Data.DataColumn("QTERESTEARESERVER_PILOTERESA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTERESTEARESERVER_PILOTERESA)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_LGNERow() As TBL_LGNERow
            Return CType(Me.NewRow,TBL_LGNERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_LGNERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_LGNERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_LGNERowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_LGNERowChanged(Me, New TBL_LGNERowChangeEvent(CType(e.Row,TBL_LGNERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_LGNERowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_LGNERowChanging(Me, New TBL_LGNERowChangeEvent(CType(e.Row,TBL_LGNERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_LGNERowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_LGNERowDeleted(Me, New TBL_LGNERowChangeEvent(CType(e.Row,TBL_LGNERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_LGNERowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_LGNERowDeleting(Me, New TBL_LGNERowChangeEvent(CType(e.Row,TBL_LGNERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_LGNERow(ByVal row As TBL_LGNERow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dts_receiptEntry = New dts_receiptEntry()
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
            attribute2.FixedValue = "TBL_LGNEDataTable"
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
    Public Class TBL_LGNERow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_LGNE As TBL_LGNEDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_LGNE = CType(Me.Table,TBL_LGNEDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDLGNE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.IDLGNEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDLGNE' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.IDLGNEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDUOM() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.IDUOMColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDUOM' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.IDUOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDREF() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.IDREFColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDREF' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.IDREFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SERIALISE() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.SERIALISEColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SERIALISE' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.SERIALISEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCOND() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.IDCONDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCOND' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.IDCONDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDEPOT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.IDDEPOTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEPOT' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.IDDEPOTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDEVISE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.IDDEVISEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEVISE' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.IDDEVISEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ISDISCREPANCY() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.ISDISCREPANCYColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ISDISCREPANCY' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.ISDISCREPANCYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDISCREPANCY() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.IDDISCREPANCYColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDISCREPANCY' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.IDDISCREPANCYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDINSPECTIONLIST() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.IDINSPECTIONLISTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDINSPECTIONLIST' dans la table 'TBL_LGNE' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.IDINSPECTIONLISTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDRECE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.IDRECEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDRECE' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.IDRECEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDSITE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.IDSITEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSITE' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.IDSITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LGNESTATUS() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.LGNESTATUSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LGNESTATUS' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.LGNESTATUSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.PNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PN' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.PNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIPTION() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.DESCRIPTIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DESCRIPTION' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.DESCRIPTIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FAMILLE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.FAMILLEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FAMILLE' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.FAMILLEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NHA() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.NHAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NHA' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.NHAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FABRICANT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.FABRICANTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FABRICANT' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.FABRICANTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ATA() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.ATAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ATA' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.ATAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.QTEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTE' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.QTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTEUOMBASE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.QTEUOMBASEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTEUOMBASE' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.QTEUOMBASEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UOMBASE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.UOMBASEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'UOMBASE' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.UOMBASEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTESHIPPED() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.QTESHIPPEDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTESHIPPED' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.QTESHIPPEDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTESTOCK() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.QTESTOCKColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTESTOCK' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.QTESTOCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTEBOOKED() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.QTEBOOKEDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTEBOOKED' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.QTEBOOKEDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTEDISPO() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.QTEDISPOColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTEDISPO' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.QTEDISPOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIX() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.PRIXColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIX' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.PRIXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DISCREPANCY() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.DISCREPANCYColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DISCREPANCY' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.DISCREPANCYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.SNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SN' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.SNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.BNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'BN' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.BNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property INTERNALNUMBER() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.INTERNALNUMBERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'INTERNALNUMBER' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.INTERNALNUMBERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATEFAB() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.DATEFABColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATEFAB' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.DATEFABColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATEPEREMPTION() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.DATEPEREMPTIONColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATEPEREMPTION' dans la table 'TBL_LGNE' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.DATEPEREMPTIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATESORTIE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.DATESORTIEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATESORTIE' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.DATESORTIEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AMDT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.AMDTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'AMDT' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.AMDTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CSN() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.CSNColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CSN' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.CSNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TSN() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.TSNColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TSN' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.TSNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CSO() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.CSOColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CSO' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.CSOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TSO() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.TSOColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TSO' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.TSOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WARRANTY_MONTH() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.WARRANTY_MONTHColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'WARRANTY_MONTH' dans la table 'TBL_LGNE' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.WARRANTY_MONTHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WARRANTY_HOURS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.WARRANTY_HOURSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'WARRANTY_HOURS' dans la table 'TBL_LGNE' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.WARRANTY_HOURSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WARRANTY_CYCLES() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.WARRANTY_CYCLESColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'WARRANTY_CYCLES' dans la table 'TBL_LGNE' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.WARRANTY_CYCLESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AVAILABLEFORSALE() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.AVAILABLEFORSALEColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'AVAILABLEFORSALE' dans la table 'TBL_LGNE' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.AVAILABLEFORSALEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMDOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.NUMDOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NUMDOC' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.NUMDOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATERECE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.DATERECEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATERECE' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.DATERECEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TYPEE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.TYPEEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TYPEE' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.TYPEEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RFSITE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.RFSITEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'RFSITE' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.RFSITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATEPHYSICALLYRECEIVED() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.DATEPHYSICALLYRECEIVEDColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATEPHYSICALLYRECEIVED' dans la table 'TBL_LGNE' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.DATEPHYSICALLYRECEIVEDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BILLOFENTRY() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.BILLOFENTRYColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'BILLOFENTRY' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.BILLOFENTRYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SUPPLIERCOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.SUPPLIERCOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SUPPLIERCOC' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.SUPPLIERCOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AWB() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.AWBColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'AWB' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.AWBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IMPORTDOCUMENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.IMPORTDOCUMENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IMPORTDOCUMENT' dans la table 'TBL_LGNE' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.IMPORTDOCUMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATEDOCDOUANE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.DATEDOCDOUANEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATEDOCDOUANE' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.DATEDOCDOUANEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ORIGIN_ORDER() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.ORIGIN_ORDERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ORIGIN_ORDER' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.ORIGIN_ORDERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ORIGIN_TIERS() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.ORIGIN_TIERSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ORIGIN_TIERS' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.ORIGIN_TIERSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DEST_ORDER() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.DEST_ORDERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DEST_ORDER' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.DEST_ORDERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DEST_TIERS() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.DEST_TIERSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DEST_TIERS' dans la table 'TBL_LGNE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.DEST_TIERSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DEST_DISTRIBUTOR() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.DEST_DISTRIBUTORColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DEST_DISTRIBUTOR' dans la table 'TBL_LGNE' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.DEST_DISTRIBUTORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDLGNCMDCLIENT_PILOTERESA() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.IDLGNCMDCLIENT_PILOTERESAColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDLGNCMDCLIENT_PILOTERESA' dans la table 'TBL_LGNE'"& _ 
                            " est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.IDLGNCMDCLIENT_PILOTERESAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTERESE_PILOTERESA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.QTERESE_PILOTERESAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTERESE_PILOTERESA' dans la table 'TBL_LGNE' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.QTERESE_PILOTERESAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTERESTEARESERVER_PILOTERESA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_LGNE.QTERESTEARESERVER_PILOTERESAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTERESTEARESERVER_PILOTERESA' dans la table 'TBL_LG"& _ 
                            "NE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_LGNE.QTERESTEARESERVER_PILOTERESAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDLGNENull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.IDLGNEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDLGNENull()
            Me(Me.tableTBL_LGNE.IDLGNEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDUOMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.IDUOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDUOMNull()
            Me(Me.tableTBL_LGNE.IDUOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDREFNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.IDREFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDREFNull()
            Me(Me.tableTBL_LGNE.IDREFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSERIALISENull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.SERIALISEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSERIALISENull()
            Me(Me.tableTBL_LGNE.SERIALISEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCONDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.IDCONDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCONDNull()
            Me(Me.tableTBL_LGNE.IDCONDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEPOTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.IDDEPOTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEPOTNull()
            Me(Me.tableTBL_LGNE.IDDEPOTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEVISENull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.IDDEVISEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEVISENull()
            Me(Me.tableTBL_LGNE.IDDEVISEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsISDISCREPANCYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.ISDISCREPANCYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetISDISCREPANCYNull()
            Me(Me.tableTBL_LGNE.ISDISCREPANCYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDISCREPANCYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.IDDISCREPANCYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDISCREPANCYNull()
            Me(Me.tableTBL_LGNE.IDDISCREPANCYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDINSPECTIONLISTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.IDINSPECTIONLISTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDINSPECTIONLISTNull()
            Me(Me.tableTBL_LGNE.IDINSPECTIONLISTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDRECENull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.IDRECEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDRECENull()
            Me(Me.tableTBL_LGNE.IDRECEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDSITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.IDSITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDSITENull()
            Me(Me.tableTBL_LGNE.IDSITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLGNESTATUSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.LGNESTATUSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLGNESTATUSNull()
            Me(Me.tableTBL_LGNE.LGNESTATUSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.PNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPNNull()
            Me(Me.tableTBL_LGNE.PNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIPTIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.DESCRIPTIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIPTIONNull()
            Me(Me.tableTBL_LGNE.DESCRIPTIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFAMILLENull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.FAMILLEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFAMILLENull()
            Me(Me.tableTBL_LGNE.FAMILLEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNHANull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.NHAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNHANull()
            Me(Me.tableTBL_LGNE.NHAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFABRICANTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.FABRICANTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFABRICANTNull()
            Me(Me.tableTBL_LGNE.FABRICANTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsATANull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.ATAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetATANull()
            Me(Me.tableTBL_LGNE.ATAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.QTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTENull()
            Me(Me.tableTBL_LGNE.QTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTEUOMBASENull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.QTEUOMBASEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTEUOMBASENull()
            Me(Me.tableTBL_LGNE.QTEUOMBASEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUOMBASENull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.UOMBASEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUOMBASENull()
            Me(Me.tableTBL_LGNE.UOMBASEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTESHIPPEDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.QTESHIPPEDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTESHIPPEDNull()
            Me(Me.tableTBL_LGNE.QTESHIPPEDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTESTOCKNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.QTESTOCKColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTESTOCKNull()
            Me(Me.tableTBL_LGNE.QTESTOCKColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTEBOOKEDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.QTEBOOKEDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTEBOOKEDNull()
            Me(Me.tableTBL_LGNE.QTEBOOKEDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTEDISPONull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.QTEDISPOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTEDISPONull()
            Me(Me.tableTBL_LGNE.QTEDISPOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIXNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.PRIXColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIXNull()
            Me(Me.tableTBL_LGNE.PRIXColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDISCREPANCYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.DISCREPANCYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDISCREPANCYNull()
            Me(Me.tableTBL_LGNE.DISCREPANCYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.SNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSNNull()
            Me(Me.tableTBL_LGNE.SNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.BNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBNNull()
            Me(Me.tableTBL_LGNE.BNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsINTERNALNUMBERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.INTERNALNUMBERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetINTERNALNUMBERNull()
            Me(Me.tableTBL_LGNE.INTERNALNUMBERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATEFABNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.DATEFABColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATEFABNull()
            Me(Me.tableTBL_LGNE.DATEFABColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATEPEREMPTIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.DATEPEREMPTIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATEPEREMPTIONNull()
            Me(Me.tableTBL_LGNE.DATEPEREMPTIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATESORTIENull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.DATESORTIEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATESORTIENull()
            Me(Me.tableTBL_LGNE.DATESORTIEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAMDTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.AMDTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAMDTNull()
            Me(Me.tableTBL_LGNE.AMDTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCSNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.CSNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCSNNull()
            Me(Me.tableTBL_LGNE.CSNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTSNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.TSNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTSNNull()
            Me(Me.tableTBL_LGNE.TSNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCSONull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.CSOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCSONull()
            Me(Me.tableTBL_LGNE.CSOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTSONull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.TSOColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTSONull()
            Me(Me.tableTBL_LGNE.TSOColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWARRANTY_MONTHNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.WARRANTY_MONTHColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWARRANTY_MONTHNull()
            Me(Me.tableTBL_LGNE.WARRANTY_MONTHColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWARRANTY_HOURSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.WARRANTY_HOURSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWARRANTY_HOURSNull()
            Me(Me.tableTBL_LGNE.WARRANTY_HOURSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWARRANTY_CYCLESNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.WARRANTY_CYCLESColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWARRANTY_CYCLESNull()
            Me(Me.tableTBL_LGNE.WARRANTY_CYCLESColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAVAILABLEFORSALENull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.AVAILABLEFORSALEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAVAILABLEFORSALENull()
            Me(Me.tableTBL_LGNE.AVAILABLEFORSALEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.NUMDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMDOCNull()
            Me(Me.tableTBL_LGNE.NUMDOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATERECENull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.DATERECEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATERECENull()
            Me(Me.tableTBL_LGNE.DATERECEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTYPEENull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.TYPEEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTYPEENull()
            Me(Me.tableTBL_LGNE.TYPEEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRFSITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.RFSITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRFSITENull()
            Me(Me.tableTBL_LGNE.RFSITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATEPHYSICALLYRECEIVEDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.DATEPHYSICALLYRECEIVEDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATEPHYSICALLYRECEIVEDNull()
            Me(Me.tableTBL_LGNE.DATEPHYSICALLYRECEIVEDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBILLOFENTRYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.BILLOFENTRYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBILLOFENTRYNull()
            Me(Me.tableTBL_LGNE.BILLOFENTRYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSUPPLIERCOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.SUPPLIERCOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSUPPLIERCOCNull()
            Me(Me.tableTBL_LGNE.SUPPLIERCOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAWBNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.AWBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAWBNull()
            Me(Me.tableTBL_LGNE.AWBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIMPORTDOCUMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.IMPORTDOCUMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIMPORTDOCUMENTNull()
            Me(Me.tableTBL_LGNE.IMPORTDOCUMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATEDOCDOUANENull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.DATEDOCDOUANEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATEDOCDOUANENull()
            Me(Me.tableTBL_LGNE.DATEDOCDOUANEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsORIGIN_ORDERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.ORIGIN_ORDERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetORIGIN_ORDERNull()
            Me(Me.tableTBL_LGNE.ORIGIN_ORDERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsORIGIN_TIERSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.ORIGIN_TIERSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetORIGIN_TIERSNull()
            Me(Me.tableTBL_LGNE.ORIGIN_TIERSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDEST_ORDERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.DEST_ORDERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEST_ORDERNull()
            Me(Me.tableTBL_LGNE.DEST_ORDERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDEST_TIERSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.DEST_TIERSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEST_TIERSNull()
            Me(Me.tableTBL_LGNE.DEST_TIERSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDEST_DISTRIBUTORNull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.DEST_DISTRIBUTORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEST_DISTRIBUTORNull()
            Me(Me.tableTBL_LGNE.DEST_DISTRIBUTORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDLGNCMDCLIENT_PILOTERESANull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.IDLGNCMDCLIENT_PILOTERESAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDLGNCMDCLIENT_PILOTERESANull()
            Me(Me.tableTBL_LGNE.IDLGNCMDCLIENT_PILOTERESAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTERESE_PILOTERESANull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.QTERESE_PILOTERESAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTERESE_PILOTERESANull()
            Me(Me.tableTBL_LGNE.QTERESE_PILOTERESAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTERESTEARESERVER_PILOTERESANull() As Boolean
            Return Me.IsNull(Me.tableTBL_LGNE.QTERESTEARESERVER_PILOTERESAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTERESTEARESERVER_PILOTERESANull()
            Me(Me.tableTBL_LGNE.QTERESTEARESERVER_PILOTERESAColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_LGNERowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_LGNERow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_LGNERow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_LGNERow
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
