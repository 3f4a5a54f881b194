'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DTS_Exc_LgnCmdClient"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class DTS_Exc_LgnCmdClient
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_EXC_LGNCMDCLIENT As TBL_EXC_LGNCMDCLIENTDataTable
    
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
            If (Not (ds.Tables("TBL_EXC_LGNCMDCLIENT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_EXC_LGNCMDCLIENTDataTable(ds.Tables("TBL_EXC_LGNCMDCLIENT")))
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
    Public ReadOnly Property TBL_EXC_LGNCMDCLIENT() As TBL_EXC_LGNCMDCLIENTDataTable
        Get
            Return Me.tableTBL_EXC_LGNCMDCLIENT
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
        Dim cln As DTS_Exc_LgnCmdClient = CType(MyBase.Clone,DTS_Exc_LgnCmdClient)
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
            If (Not (ds.Tables("TBL_EXC_LGNCMDCLIENT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_EXC_LGNCMDCLIENTDataTable(ds.Tables("TBL_EXC_LGNCMDCLIENT")))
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
        Me.tableTBL_EXC_LGNCMDCLIENT = CType(MyBase.Tables("TBL_EXC_LGNCMDCLIENT"),TBL_EXC_LGNCMDCLIENTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_EXC_LGNCMDCLIENT) Is Nothing) Then
                Me.tableTBL_EXC_LGNCMDCLIENT.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DTS_Exc_LgnCmdClient"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_EXC_LGNCMDCLIENT = New TBL_EXC_LGNCMDCLIENTDataTable()
        MyBase.Tables.Add(Me.tableTBL_EXC_LGNCMDCLIENT)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_EXC_LGNCMDCLIENT() As Boolean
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
        Dim ds As DTS_Exc_LgnCmdClient = New DTS_Exc_LgnCmdClient()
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
    
    Public Delegate Sub TBL_EXC_LGNCMDCLIENTRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_EXC_LGNCMDCLIENTRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class TBL_EXC_LGNCMDCLIENTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnIDREF As Global.System.Data.DataColumn
        
        Private columnIDDEVISEA As Global.System.Data.DataColumn
        
        Private columnIDDEVISEV As Global.System.Data.DataColumn
        
        Private columnIDINCOTERM As Global.System.Data.DataColumn
        
        Private columnIDTIERS_FOUR As Global.System.Data.DataColumn
        
        Private columnIDREPAIRTYPE As Global.System.Data.DataColumn
        
        Private columnPRIXUNITA As Global.System.Data.DataColumn
        
        Private columnPRIXUNITV As Global.System.Data.DataColumn
        
        Private columnCOMMENT As Global.System.Data.DataColumn
        
        Private columnLEADTIME_RETURNFROMCUSTOMER As Global.System.Data.DataColumn
        
        Private columnSNATTENDU As Global.System.Data.DataColumn
        
        Private columnPN As Global.System.Data.DataColumn
        
        Private columnDESCRIPTION As Global.System.Data.DataColumn
        
        Private columnEXCHANGERATEDATE As Global.System.Data.DataColumn
        
        Private columnIDLGNE As Global.System.Data.DataColumn
        
        Private columnIDCOND As Global.System.Data.DataColumn
        
        Private columnCONDITION As Global.System.Data.DataColumn
        
        Private columnLEADTIME_SENDTOCUSTOMER As Global.System.Data.DataColumn
        
        Private columnNBLATE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_EXC_LGNCMDCLIENT"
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
        Public ReadOnly Property IDDEVISEAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDEVISEA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDDEVISEVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDEVISEV
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDINCOTERMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDINCOTERM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDTIERS_FOURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDTIERS_FOUR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDREPAIRTYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDREPAIRTYPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRIXUNITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIXUNITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRIXUNITVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIXUNITV
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COMMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMMENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LEADTIME_RETURNFROMCUSTOMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEADTIME_RETURNFROMCUSTOMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SNATTENDUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSNATTENDU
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
        Public ReadOnly Property EXCHANGERATEDATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEXCHANGERATEDATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDLGNEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDLGNE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCONDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCOND
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CONDITIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONDITION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LEADTIME_SENDTOCUSTOMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLEADTIME_SENDTOCUSTOMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NBLATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNBLATE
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_EXC_LGNCMDCLIENTRow
            Get
                Return CType(Me.Rows(index),TBL_EXC_LGNCMDCLIENTRow)
            End Get
        End Property
        
        Public Event TBL_EXC_LGNCMDCLIENTRowChanging As TBL_EXC_LGNCMDCLIENTRowChangeEventHandler
        
        Public Event TBL_EXC_LGNCMDCLIENTRowChanged As TBL_EXC_LGNCMDCLIENTRowChangeEventHandler
        
        Public Event TBL_EXC_LGNCMDCLIENTRowDeleting As TBL_EXC_LGNCMDCLIENTRowChangeEventHandler
        
        Public Event TBL_EXC_LGNCMDCLIENTRowDeleted As TBL_EXC_LGNCMDCLIENTRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_EXC_LGNCMDCLIENTRow(ByVal row As TBL_EXC_LGNCMDCLIENTRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_EXC_LGNCMDCLIENTRow( _
                    ByVal ID As Integer,  _
                    ByVal IDREF As Integer,  _
                    ByVal IDDEVISEA As Integer,  _
                    ByVal IDDEVISEV As Integer,  _
                    ByVal IDINCOTERM As Integer,  _
                    ByVal IDTIERS_FOUR As Integer,  _
                    ByVal IDREPAIRTYPE As Integer,  _
                    ByVal PRIXUNITA As Decimal,  _
                    ByVal PRIXUNITV As Decimal,  _
                    ByVal COMMENT As String,  _
                    ByVal LEADTIME_RETURNFROMCUSTOMER As Integer,  _
                    ByVal SNATTENDU As String,  _
                    ByVal PN As String,  _
                    ByVal DESCRIPTION As String,  _
                    ByVal EXCHANGERATEDATE As Date,  _
                    ByVal IDLGNE As Integer,  _
                    ByVal IDCOND As Integer,  _
                    ByVal CONDITION As String,  _
                    ByVal LEADTIME_SENDTOCUSTOMER As Integer,  _
                    ByVal NBLATE As Integer) As TBL_EXC_LGNCMDCLIENTRow
            Dim rowTBL_EXC_LGNCMDCLIENTRow As TBL_EXC_LGNCMDCLIENTRow = CType(Me.NewRow,TBL_EXC_LGNCMDCLIENTRow)
            Dim columnValuesArray() As Object = New Object() {ID, IDREF, IDDEVISEA, IDDEVISEV, IDINCOTERM, IDTIERS_FOUR, IDREPAIRTYPE, PRIXUNITA, PRIXUNITV, COMMENT, LEADTIME_RETURNFROMCUSTOMER, SNATTENDU, PN, DESCRIPTION, EXCHANGERATEDATE, IDLGNE, IDCOND, CONDITION, LEADTIME_SENDTOCUSTOMER, NBLATE}
            rowTBL_EXC_LGNCMDCLIENTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_EXC_LGNCMDCLIENTRow)
            Return rowTBL_EXC_LGNCMDCLIENTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_EXC_LGNCMDCLIENTDataTable = CType(MyBase.Clone,TBL_EXC_LGNCMDCLIENTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_EXC_LGNCMDCLIENTDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnIDREF = MyBase.Columns("IDREF")
            Me.columnIDDEVISEA = MyBase.Columns("IDDEVISEA")
            Me.columnIDDEVISEV = MyBase.Columns("IDDEVISEV")
            Me.columnIDINCOTERM = MyBase.Columns("IDINCOTERM")
            Me.columnIDTIERS_FOUR = MyBase.Columns("IDTIERS_FOUR")
            Me.columnIDREPAIRTYPE = MyBase.Columns("IDREPAIRTYPE")
            Me.columnPRIXUNITA = MyBase.Columns("PRIXUNITA")
            Me.columnPRIXUNITV = MyBase.Columns("PRIXUNITV")
            Me.columnCOMMENT = MyBase.Columns("COMMENT")
            Me.columnLEADTIME_RETURNFROMCUSTOMER = MyBase.Columns("LEADTIME_RETURNFROMCUSTOMER")
            Me.columnSNATTENDU = MyBase.Columns("SNATTENDU")
            Me.columnPN = MyBase.Columns("PN")
            Me.columnDESCRIPTION = MyBase.Columns("DESCRIPTION")
            Me.columnEXCHANGERATEDATE = MyBase.Columns("EXCHANGERATEDATE")
            Me.columnIDLGNE = MyBase.Columns("IDLGNE")
            Me.columnIDCOND = MyBase.Columns("IDCOND")
            Me.columnCONDITION = MyBase.Columns("CONDITION")
            Me.columnLEADTIME_SENDTOCUSTOMER = MyBase.Columns("LEADTIME_SENDTOCUSTOMER")
            Me.columnNBLATE = MyBase.Columns("NBLATE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnIDREF = New Global.System.Data.DataColumn("IDREF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDREF)
            Me.columnIDDEVISEA = New Global.System.Data.DataColumn("IDDEVISEA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDEVISEA)
            Me.columnIDDEVISEV = New Global.System.Data.DataColumn("IDDEVISEV", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDEVISEV)
            Me.columnIDINCOTERM = New Global.System.Data.DataColumn("IDINCOTERM", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDINCOTERM)
            Me.columnIDTIERS_FOUR = New Global.System.Data.DataColumn("IDTIERS_FOUR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDTIERS_FOUR)
            Me.columnIDREPAIRTYPE = New Global.System.Data.DataColumn("IDREPAIRTYPE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDREPAIRTYPE)
            Me.columnPRIXUNITA = New Global.System.Data.DataColumn("PRIXUNITA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIXUNITA)
            Me.columnPRIXUNITV = New Global.System.Data.DataColumn("PRIXUNITV", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIXUNITV)
            Me.columnCOMMENT = New Global.System.Data.DataColumn("COMMENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMMENT)
            Me.columnLEADTIME_RETURNFROMCUSTOMER = New Global.System.Data.DataColumn("LEADTIME_RETURNFROMCUSTOMER", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEADTIME_RETURNFROMCUSTOMER)
            Me.columnSNATTENDU = New Global.System.Data.DataColumn("SNATTENDU", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSNATTENDU)
            Me.columnPN = New Global.System.Data.DataColumn("PN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPN)
            Me.columnDESCRIPTION = New Global.System.Data.DataColumn("DESCRIPTION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPTION)
            Me.columnEXCHANGERATEDATE = New Global.System.Data.DataColumn("EXCHANGERATEDATE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEXCHANGERATEDATE)
            Me.columnIDLGNE = New Global.System.Data.DataColumn("IDLGNE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDLGNE)
            Me.columnIDCOND = New Global.System.Data.DataColumn("IDCOND", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCOND)
            Me.columnCONDITION = New Global.System.Data.DataColumn("CONDITION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONDITION)
            Me.columnLEADTIME_SENDTOCUSTOMER = New Global.System.Data.DataColumn("LEADTIME_SENDTOCUSTOMER", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLEADTIME_SENDTOCUSTOMER)
            Me.columnNBLATE = New Global.System.Data.DataColumn("NBLATE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNBLATE)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_EXC_LGNCMDCLIENTRow() As TBL_EXC_LGNCMDCLIENTRow
            Return CType(Me.NewRow,TBL_EXC_LGNCMDCLIENTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_EXC_LGNCMDCLIENTRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_EXC_LGNCMDCLIENTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_EXC_LGNCMDCLIENTRowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_LGNCMDCLIENTRowChanged(Me, New TBL_EXC_LGNCMDCLIENTRowChangeEvent(CType(e.Row,TBL_EXC_LGNCMDCLIENTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_EXC_LGNCMDCLIENTRowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_LGNCMDCLIENTRowChanging(Me, New TBL_EXC_LGNCMDCLIENTRowChangeEvent(CType(e.Row,TBL_EXC_LGNCMDCLIENTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_EXC_LGNCMDCLIENTRowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_LGNCMDCLIENTRowDeleted(Me, New TBL_EXC_LGNCMDCLIENTRowChangeEvent(CType(e.Row,TBL_EXC_LGNCMDCLIENTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_EXC_LGNCMDCLIENTRowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_LGNCMDCLIENTRowDeleting(Me, New TBL_EXC_LGNCMDCLIENTRowChangeEvent(CType(e.Row,TBL_EXC_LGNCMDCLIENTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_EXC_LGNCMDCLIENTRow(ByVal row As TBL_EXC_LGNCMDCLIENTRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_Exc_LgnCmdClient = New DTS_Exc_LgnCmdClient()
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
            attribute2.FixedValue = "TBL_EXC_LGNCMDCLIENTDataTable"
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
    Public Class TBL_EXC_LGNCMDCLIENTRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_EXC_LGNCMDCLIENT As TBL_EXC_LGNCMDCLIENTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_EXC_LGNCMDCLIENT = CType(Me.Table,TBL_EXC_LGNCMDCLIENTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDREF() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDREFColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDREF' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDREFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDEVISEA() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDDEVISEAColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEVISEA' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNull." & _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDDEVISEAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDEVISEV() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDDEVISEVColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEVISEV' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNull." & _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDDEVISEVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDINCOTERM() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDINCOTERMColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDINCOTERM' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNull" & _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDINCOTERMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDTIERS_FOUR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDTIERS_FOURColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDTIERS_FOUR' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNu" & _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDTIERS_FOURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDREPAIRTYPE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDREPAIRTYPEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDREPAIRTYPE' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNu" & _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDREPAIRTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIXUNITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.PRIXUNITAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIXUNITA' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNull" & _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.PRIXUNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIXUNITV() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.PRIXUNITVColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIXUNITV' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNull" & _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.PRIXUNITVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMMENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.COMMENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMMENT' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.COMMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LEADTIME_RETURNFROMCUSTOMER() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.LEADTIME_RETURNFROMCUSTOMERColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LEADTIME_RETURNFROMCUSTOMER' dans la table 'TBL_EXC_LGNCMDCL" & _ 
                            "IENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.LEADTIME_RETURNFROMCUSTOMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SNATTENDU() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.SNATTENDUColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SNATTENDU' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNull." & _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.SNATTENDUColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.PNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PN' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.PNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIPTION() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.DESCRIPTIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DESCRIPTION' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNu" & _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.DESCRIPTIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EXCHANGERATEDATE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.EXCHANGERATEDATEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'EXCHANGERATEDATE' dans la table 'TBL_EXC_LGNCMDCLIENT' est " & _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.EXCHANGERATEDATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDLGNE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDLGNEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDLGNE' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDLGNEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCOND() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDCONDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCOND' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDCONDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CONDITION() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.CONDITIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CONDITION' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNull" & _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.CONDITIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LEADTIME_SENDTOCUSTOMER() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.LEADTIME_SENDTOCUSTOMERColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LEADTIME_SENDTOCUSTOMER' dans la table 'TBL_EXC_LGNCMDCLIENT" & _ 
                            "' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.LEADTIME_SENDTOCUSTOMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NBLATE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.NBLATEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NBLATE' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.NBLATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDREFNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.IDREFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDREFNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDREFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEVISEANull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.IDDEVISEAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEVISEANull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDDEVISEAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEVISEVNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.IDDEVISEVColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEVISEVNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDDEVISEVColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDINCOTERMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.IDINCOTERMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDINCOTERMNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDINCOTERMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDTIERS_FOURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.IDTIERS_FOURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDTIERS_FOURNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDTIERS_FOURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDREPAIRTYPENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.IDREPAIRTYPEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDREPAIRTYPENull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDREPAIRTYPEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIXUNITANull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.PRIXUNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIXUNITANull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.PRIXUNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIXUNITVNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.PRIXUNITVColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIXUNITVNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.PRIXUNITVColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.COMMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMMENTNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.COMMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLEADTIME_RETURNFROMCUSTOMERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.LEADTIME_RETURNFROMCUSTOMERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLEADTIME_RETURNFROMCUSTOMERNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.LEADTIME_RETURNFROMCUSTOMERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSNATTENDUNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.SNATTENDUColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSNATTENDUNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.SNATTENDUColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.PNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPNNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.PNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIPTIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.DESCRIPTIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIPTIONNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.DESCRIPTIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEXCHANGERATEDATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.EXCHANGERATEDATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEXCHANGERATEDATENull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.EXCHANGERATEDATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDLGNENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.IDLGNEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDLGNENull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDLGNEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCONDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.IDCONDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCONDNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDCONDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONDITIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.CONDITIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONDITIONNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.CONDITIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLEADTIME_SENDTOCUSTOMERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.LEADTIME_SENDTOCUSTOMERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLEADTIME_SENDTOCUSTOMERNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.LEADTIME_SENDTOCUSTOMERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNBLATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.NBLATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNBLATENull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.NBLATEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_EXC_LGNCMDCLIENTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_EXC_LGNCMDCLIENTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_EXC_LGNCMDCLIENTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_EXC_LGNCMDCLIENTRow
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
