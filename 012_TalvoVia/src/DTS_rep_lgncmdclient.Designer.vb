Option Strict Off
Option Explicit On

'''<summary>
'''Represente un DataSet fortement type.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DTS_rep_lgncmdclient"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class DTS_rep_lgncmdclient
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_REP_LGNCMDCLIENT As TBL_REP_LGNCMDCLIENTDataTable
    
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
            If (Not (ds.Tables("TBL_REP_LGNCMDCLIENT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_REP_LGNCMDCLIENTDataTable(ds.Tables("TBL_REP_LGNCMDCLIENT")))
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
    Public ReadOnly Property TBL_REP_LGNCMDCLIENT() As TBL_REP_LGNCMDCLIENTDataTable
        Get
            Return Me.tableTBL_REP_LGNCMDCLIENT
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
        Dim cln As DTS_rep_lgncmdclient = CType(MyBase.Clone,DTS_rep_lgncmdclient)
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
            If (Not (ds.Tables("TBL_REP_LGNCMDCLIENT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_REP_LGNCMDCLIENTDataTable(ds.Tables("TBL_REP_LGNCMDCLIENT")))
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
        Me.tableTBL_REP_LGNCMDCLIENT = CType(MyBase.Tables("TBL_REP_LGNCMDCLIENT"),TBL_REP_LGNCMDCLIENTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_REP_LGNCMDCLIENT) Is Nothing) Then
                Me.tableTBL_REP_LGNCMDCLIENT.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DTS_rep_lgncmdclient"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_REP_LGNCMDCLIENT = New TBL_REP_LGNCMDCLIENTDataTable()
        MyBase.Tables.Add(Me.tableTBL_REP_LGNCMDCLIENT)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_REP_LGNCMDCLIENT() As Boolean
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
        Dim ds As DTS_rep_lgncmdclient = New DTS_rep_lgncmdclient()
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
    
    Public Delegate Sub TBL_REP_LGNCMDCLIENTRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_REP_LGNCMDCLIENTRowChangeEvent)
    
    '''<summary>
    '''Represente la table TBL_REP_LGNCMDCLIENT.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TBL_REP_LGNCMDCLIENTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnIDREF As Global.System.Data.DataColumn
        
        Private columnIDCOND As Global.System.Data.DataColumn
        
        Private columnIDDEVISEA As Global.System.Data.DataColumn
        
        Private columnIDDEVISEV As Global.System.Data.DataColumn
        
        Private columnIDINCOTERM As Global.System.Data.DataColumn
        
        Private columnIDREPAIRSTATION As Global.System.Data.DataColumn
        
        Private columnDROPSHIP As Global.System.Data.DataColumn
        
        Private columnQTYTOREPAIR As Global.System.Data.DataColumn
        
        Private columnPRIXUNITA As Global.System.Data.DataColumn
        
        Private columnPRIXUNITV As Global.System.Data.DataColumn
        
        Private columnCOMMENTAIRE As Global.System.Data.DataColumn
        
        Private columnREPAIRLEADTIME As Global.System.Data.DataColumn
        
        Private columnEXCHANGERATEDATE As Global.System.Data.DataColumn
        
        Private columnPN As Global.System.Data.DataColumn
        
        Private columnDESCRIPTION As Global.System.Data.DataColumn
        
        Private columnMISCCOSTS As Global.System.Data.DataColumn
        
        Private columnQTYRECEIVED As Global.System.Data.DataColumn
        
        Private columnTOTALSELLINGPRICE As Global.System.Data.DataColumn
        
        Private columnQTYDELIVERED As Global.System.Data.DataColumn
        
        Private columnMARKUP As Global.System.Data.DataColumn
        
        Private columnIDREPAIRTYPE As Global.System.Data.DataColumn
        
        Private columnPRIXLABOR As Global.System.Data.DataColumn
        
        Private columnPRIXSPARES As Global.System.Data.DataColumn
        
        Private columnSNAttendu As Global.System.Data.DataColumn
        
        Private columnREASONFORREMOVAL As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_REP_LGNCMDCLIENT"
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
        Public ReadOnly Property IDREPAIRSTATIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDREPAIRSTATION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DROPSHIPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDROPSHIP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTYTOREPAIRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTYTOREPAIR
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
        Public ReadOnly Property COMMENTAIREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMMENTAIRE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REPAIRLEADTIMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREPAIRLEADTIME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EXCHANGERATEDATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEXCHANGERATEDATE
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
        Public ReadOnly Property MISCCOSTSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMISCCOSTS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTYRECEIVEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTYRECEIVED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALSELLINGPRICEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALSELLINGPRICE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTYDELIVEREDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTYDELIVERED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MARKUPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMARKUP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDREPAIRTYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDREPAIRTYPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRIXLABORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIXLABOR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRIXSPARESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIXSPARES
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SNAttenduColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSNAttendu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REASONFORREMOVALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREASONFORREMOVAL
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_REP_LGNCMDCLIENTRow
            Get
                Return CType(Me.Rows(index),TBL_REP_LGNCMDCLIENTRow)
            End Get
        End Property
        
        Public Event TBL_REP_LGNCMDCLIENTRowChanging As TBL_REP_LGNCMDCLIENTRowChangeEventHandler
        
        Public Event TBL_REP_LGNCMDCLIENTRowChanged As TBL_REP_LGNCMDCLIENTRowChangeEventHandler
        
        Public Event TBL_REP_LGNCMDCLIENTRowDeleting As TBL_REP_LGNCMDCLIENTRowChangeEventHandler
        
        Public Event TBL_REP_LGNCMDCLIENTRowDeleted As TBL_REP_LGNCMDCLIENTRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_REP_LGNCMDCLIENTRow(ByVal row As TBL_REP_LGNCMDCLIENTRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_REP_LGNCMDCLIENTRow( _
                    ByVal ID As Integer,  _
                    ByVal IDREF As Integer,  _
                    ByVal IDCOND As Integer,  _
                    ByVal IDDEVISEA As Integer,  _
                    ByVal IDDEVISEV As Integer,  _
                    ByVal IDINCOTERM As Integer,  _
                    ByVal IDREPAIRSTATION As Integer,  _
                    ByVal DROPSHIP As Boolean,  _
                    ByVal QTYTOREPAIR As Decimal,  _
                    ByVal PRIXUNITA As Decimal,  _
                    ByVal PRIXUNITV As Decimal,  _
                    ByVal COMMENTAIRE As String,  _
                    ByVal REPAIRLEADTIME As Integer,  _
                    ByVal EXCHANGERATEDATE As Date,  _
                    ByVal PN As String,  _
                    ByVal DESCRIPTION As String,  _
                    ByVal MISCCOSTS As Decimal,  _
                    ByVal QTYRECEIVED As Integer,  _
                    ByVal TOTALSELLINGPRICE As Integer,  _
                    ByVal QTYDELIVERED As Integer,  _
                    ByVal MARKUP As Integer,  _
                    ByVal IDREPAIRTYPE As Integer,  _
                    ByVal PRIXLABOR As Decimal,  _
                    ByVal PRIXSPARES As Decimal,  _
                    ByVal SNAttendu As String,  _
                    ByVal REASONFORREMOVAL As String) As TBL_REP_LGNCMDCLIENTRow
            Dim rowTBL_REP_LGNCMDCLIENTRow As TBL_REP_LGNCMDCLIENTRow = CType(Me.NewRow,TBL_REP_LGNCMDCLIENTRow)
            Dim columnValuesArray() As Object = New Object() {ID, IDREF, IDCOND, IDDEVISEA, IDDEVISEV, IDINCOTERM, IDREPAIRSTATION, DROPSHIP, QTYTOREPAIR, PRIXUNITA, PRIXUNITV, COMMENTAIRE, REPAIRLEADTIME, EXCHANGERATEDATE, PN, DESCRIPTION, MISCCOSTS, QTYRECEIVED, TOTALSELLINGPRICE, QTYDELIVERED, MARKUP, IDREPAIRTYPE, PRIXLABOR, PRIXSPARES, SNAttendu, REASONFORREMOVAL}
            rowTBL_REP_LGNCMDCLIENTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_REP_LGNCMDCLIENTRow)
            Return rowTBL_REP_LGNCMDCLIENTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_REP_LGNCMDCLIENTDataTable = CType(MyBase.Clone,TBL_REP_LGNCMDCLIENTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_REP_LGNCMDCLIENTDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnIDREF = MyBase.Columns("IDREF")
            Me.columnIDCOND = MyBase.Columns("IDCOND")
            Me.columnIDDEVISEA = MyBase.Columns("IDDEVISEA")
            Me.columnIDDEVISEV = MyBase.Columns("IDDEVISEV")
            Me.columnIDINCOTERM = MyBase.Columns("IDINCOTERM")
            Me.columnIDREPAIRSTATION = MyBase.Columns("IDREPAIRSTATION")
            Me.columnDROPSHIP = MyBase.Columns("DROPSHIP")
            Me.columnQTYTOREPAIR = MyBase.Columns("QTYTOREPAIR")
            Me.columnPRIXUNITA = MyBase.Columns("PRIXUNITA")
            Me.columnPRIXUNITV = MyBase.Columns("PRIXUNITV")
            Me.columnCOMMENTAIRE = MyBase.Columns("COMMENTAIRE")
            Me.columnREPAIRLEADTIME = MyBase.Columns("REPAIRLEADTIME")
            Me.columnEXCHANGERATEDATE = MyBase.Columns("EXCHANGERATEDATE")
            Me.columnPN = MyBase.Columns("PN")
            Me.columnDESCRIPTION = MyBase.Columns("DESCRIPTION")
            Me.columnMISCCOSTS = MyBase.Columns("MISCCOSTS")
            Me.columnQTYRECEIVED = MyBase.Columns("QTYRECEIVED")
            Me.columnTOTALSELLINGPRICE = MyBase.Columns("TOTALSELLINGPRICE")
            Me.columnQTYDELIVERED = MyBase.Columns("QTYDELIVERED")
            Me.columnMARKUP = MyBase.Columns("MARKUP")
            Me.columnIDREPAIRTYPE = MyBase.Columns("IDREPAIRTYPE")
            Me.columnPRIXLABOR = MyBase.Columns("PRIXLABOR")
            Me.columnPRIXSPARES = MyBase.Columns("PRIXSPARES")
            Me.columnSNAttendu = MyBase.Columns("SNAttendu")
            Me.columnREASONFORREMOVAL = MyBase.Columns("REASONFORREMOVAL")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnIDREF = New Global.System.Data.DataColumn("IDREF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDREF)
            Me.columnIDCOND = New Global.System.Data.DataColumn("IDCOND", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCOND)
            Me.columnIDDEVISEA = New Global.System.Data.DataColumn("IDDEVISEA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDEVISEA)
            Me.columnIDDEVISEV = New Global.System.Data.DataColumn("IDDEVISEV", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDEVISEV)
            Me.columnIDINCOTERM = New Global.System.Data.DataColumn("IDINCOTERM", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDINCOTERM)
            Me.columnIDREPAIRSTATION = New Global.System.Data.DataColumn("IDREPAIRSTATION", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDREPAIRSTATION)
            Me.columnDROPSHIP = New Global.System.Data.DataColumn("DROPSHIP", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDROPSHIP)
            Me.columnQTYTOREPAIR = New Global.System.Data.DataColumn("QTYTOREPAIR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTYTOREPAIR)
            Me.columnPRIXUNITA = New Global.System.Data.DataColumn("PRIXUNITA", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIXUNITA)
            Me.columnPRIXUNITV = New Global.System.Data.DataColumn("PRIXUNITV", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIXUNITV)
            Me.columnCOMMENTAIRE = New Global.System.Data.DataColumn("COMMENTAIRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMMENTAIRE)
            Me.columnREPAIRLEADTIME = New Global.System.Data.DataColumn("REPAIRLEADTIME", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREPAIRLEADTIME)
            Me.columnEXCHANGERATEDATE = New Global.System.Data.DataColumn("EXCHANGERATEDATE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEXCHANGERATEDATE)
            Me.columnPN = New Global.System.Data.DataColumn("PN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPN)
            Me.columnDESCRIPTION = New Global.System.Data.DataColumn("DESCRIPTION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPTION)
            Me.columnMISCCOSTS = New Global.System.Data.DataColumn("MISCCOSTS", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMISCCOSTS)
            Me.columnQTYRECEIVED = New Global.System.Data.DataColumn("QTYRECEIVED", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTYRECEIVED)
            Me.columnTOTALSELLINGPRICE = New Global.System.Data.DataColumn("TOTALSELLINGPRICE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALSELLINGPRICE)
            Me.columnQTYDELIVERED = New Global.System.Data.DataColumn("QTYDELIVERED", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTYDELIVERED)
            Me.columnMARKUP = New Global.System.Data.DataColumn("MARKUP", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMARKUP)
            Me.columnIDREPAIRTYPE = New Global.System.Data.DataColumn("IDREPAIRTYPE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDREPAIRTYPE)
            Me.columnPRIXLABOR = New Global.System.Data.DataColumn("PRIXLABOR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIXLABOR)
            Me.columnPRIXSPARES = New Global.System.Data.DataColumn("PRIXSPARES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIXSPARES)
            Me.columnSNAttendu = New Global.System.Data.DataColumn("SNAttendu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSNAttendu)
            Me.columnREASONFORREMOVAL = New Global.System.Data.DataColumn("REASONFORREMOVAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREASONFORREMOVAL)
            Me.columnIDREPAIRTYPE.DefaultValue = CType(1,Integer)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_REP_LGNCMDCLIENTRow() As TBL_REP_LGNCMDCLIENTRow
            Return CType(Me.NewRow,TBL_REP_LGNCMDCLIENTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_REP_LGNCMDCLIENTRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_REP_LGNCMDCLIENTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_REP_LGNCMDCLIENTRowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_REP_LGNCMDCLIENTRowChanged(Me, New TBL_REP_LGNCMDCLIENTRowChangeEvent(CType(e.Row,TBL_REP_LGNCMDCLIENTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_REP_LGNCMDCLIENTRowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_REP_LGNCMDCLIENTRowChanging(Me, New TBL_REP_LGNCMDCLIENTRowChangeEvent(CType(e.Row,TBL_REP_LGNCMDCLIENTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_REP_LGNCMDCLIENTRowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_REP_LGNCMDCLIENTRowDeleted(Me, New TBL_REP_LGNCMDCLIENTRowChangeEvent(CType(e.Row,TBL_REP_LGNCMDCLIENTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_REP_LGNCMDCLIENTRowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_REP_LGNCMDCLIENTRowDeleting(Me, New TBL_REP_LGNCMDCLIENTRowChangeEvent(CType(e.Row,TBL_REP_LGNCMDCLIENTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_REP_LGNCMDCLIENTRow(ByVal row As TBL_REP_LGNCMDCLIENTRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_rep_lgncmdclient = New DTS_rep_lgncmdclient()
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
            attribute2.FixedValue = "TBL_REP_LGNCMDCLIENTDataTable"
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
    '''Represente la ligne fortement typee pour la table TBL_REP_LGNCMDCLIENT.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_REP_LGNCMDCLIENTRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_REP_LGNCMDCLIENT As TBL_REP_LGNCMDCLIENTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_REP_LGNCMDCLIENT = CType(Me.Table,TBL_REP_LGNCMDCLIENTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_REP_LGNCMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDREF() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.IDREFColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDREF' dans la table 'TBL_REP_LGNCMDCLIENT' est"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.IDREFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCOND() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.IDCONDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCOND' dans la table 'TBL_REP_LGNCMDCLIENT' est"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.IDCONDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDEVISEA() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.IDDEVISEAColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEVISEA' dans la table 'TBL_REP_LGNCMDCLIENT'"& _ 
                            " est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.IDDEVISEAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDEVISEV() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.IDDEVISEVColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEVISEV' dans la table 'TBL_REP_LGNCMDCLIENT'"& _ 
                            " est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.IDDEVISEVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDINCOTERM() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.IDINCOTERMColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDINCOTERM' dans la table 'TBL_REP_LGNCMDCLIENT'"& _ 
                            " est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.IDINCOTERMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDREPAIRSTATION() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.IDREPAIRSTATIONColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDREPAIRSTATION' dans la table 'TBL_REP_LGNCMDCLI"& _ 
                            "ENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.IDREPAIRSTATIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DROPSHIP() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.DROPSHIPColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DROPSHIP' dans la table 'TBL_REP_LGNCMDCLIENT' est"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.DROPSHIPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTYTOREPAIR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.QTYTOREPAIRColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTYTOREPAIR' dans la table 'TBL_REP_LGNCMDCLIENT' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.QTYTOREPAIRColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIXUNITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.PRIXUNITAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIXUNITA' dans la table 'TBL_REP_LGNCMDCLIENT' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.PRIXUNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIXUNITV() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.PRIXUNITVColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIXUNITV' dans la table 'TBL_REP_LGNCMDCLIENT' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.PRIXUNITVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMMENTAIRE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.COMMENTAIREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMMENTAIRE' dans la table 'TBL_REP_LGNCMDCLIENT' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.COMMENTAIREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REPAIRLEADTIME() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.REPAIRLEADTIMEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REPAIRLEADTIME' dans la table 'TBL_REP_LGNCMDCLIEN"& _ 
                            "T' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.REPAIRLEADTIMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EXCHANGERATEDATE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.EXCHANGERATEDATEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'EXCHANGERATEDATE' dans la table 'TBL_REP_LGNCMDCLI"& _ 
                            "ENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.EXCHANGERATEDATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.PNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PN' dans la table 'TBL_REP_LGNCMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.PNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIPTION() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.DESCRIPTIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DESCRIPTION' dans la table 'TBL_REP_LGNCMDCLIENT'"& _ 
                            " est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.DESCRIPTIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MISCCOSTS() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.MISCCOSTSColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'MISCCOSTS' dans la table 'TBL_REP_LGNCMDCLIENT' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.MISCCOSTSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTYRECEIVED() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.QTYRECEIVEDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTYRECEIVED' dans la table 'TBL_REP_LGNCMDCLIENT' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.QTYRECEIVEDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALSELLINGPRICE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.TOTALSELLINGPRICEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TOTALSELLINGPRICE' dans la table 'TBL_REP_LGNCMDCL"& _ 
                            "IENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.TOTALSELLINGPRICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTYDELIVERED() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.QTYDELIVEREDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTYDELIVERED' dans la table 'TBL_REP_LGNCMDCLIENT'"& _ 
                            " est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.QTYDELIVEREDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MARKUP() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.MARKUPColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'MARKUP' dans la table 'TBL_REP_LGNCMDCLIENT' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.MARKUPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDREPAIRTYPE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.IDREPAIRTYPEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDREPAIRTYPE' dans la table 'TBL_REP_LGNCMDCLIENT'"& _ 
                            " est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.IDREPAIRTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIXLABOR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.PRIXLABORColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIXLABOR' dans la table 'TBL_REP_LGNCMDCLIENT' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.PRIXLABORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIXSPARES() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.PRIXSPARESColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIXSPARES' dans la table 'TBL_REP_LGNCMDCLIENT' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.PRIXSPARESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SNAttendu() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.SNAttenduColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SNAttendu' dans la table 'TBL_REP_LGNCMDCLIENT' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.SNAttenduColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REASONFORREMOVAL() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDCLIENT.REASONFORREMOVALColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REASONFORREMOVAL' dans la table 'TBL_REP_LGNCMDCLIE"& _ 
                            "NT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDCLIENT.REASONFORREMOVALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDREFNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.IDREFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDREFNull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.IDREFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCONDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.IDCONDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCONDNull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.IDCONDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEVISEANull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.IDDEVISEAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEVISEANull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.IDDEVISEAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEVISEVNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.IDDEVISEVColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEVISEVNull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.IDDEVISEVColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDINCOTERMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.IDINCOTERMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDINCOTERMNull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.IDINCOTERMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDREPAIRSTATIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.IDREPAIRSTATIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDREPAIRSTATIONNull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.IDREPAIRSTATIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDROPSHIPNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.DROPSHIPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDROPSHIPNull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.DROPSHIPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTYTOREPAIRNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.QTYTOREPAIRColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTYTOREPAIRNull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.QTYTOREPAIRColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIXUNITANull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.PRIXUNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIXUNITANull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.PRIXUNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIXUNITVNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.PRIXUNITVColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIXUNITVNull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.PRIXUNITVColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMMENTAIRENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.COMMENTAIREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMMENTAIRENull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.COMMENTAIREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREPAIRLEADTIMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.REPAIRLEADTIMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREPAIRLEADTIMENull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.REPAIRLEADTIMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEXCHANGERATEDATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.EXCHANGERATEDATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEXCHANGERATEDATENull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.EXCHANGERATEDATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.PNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPNNull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.PNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIPTIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.DESCRIPTIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIPTIONNull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.DESCRIPTIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMISCCOSTSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.MISCCOSTSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMISCCOSTSNull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.MISCCOSTSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTYRECEIVEDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.QTYRECEIVEDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTYRECEIVEDNull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.QTYRECEIVEDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALSELLINGPRICENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.TOTALSELLINGPRICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALSELLINGPRICENull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.TOTALSELLINGPRICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTYDELIVEREDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.QTYDELIVEREDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTYDELIVEREDNull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.QTYDELIVEREDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMARKUPNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.MARKUPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMARKUPNull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.MARKUPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDREPAIRTYPENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.IDREPAIRTYPEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDREPAIRTYPENull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.IDREPAIRTYPEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIXLABORNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.PRIXLABORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIXLABORNull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.PRIXLABORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIXSPARESNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.PRIXSPARESColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIXSPARESNull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.PRIXSPARESColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSNAttenduNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.SNAttenduColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSNAttenduNull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.SNAttenduColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREASONFORREMOVALNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDCLIENT.REASONFORREMOVALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREASONFORREMOVALNull()
            Me(Me.tableTBL_REP_LGNCMDCLIENT.REASONFORREMOVALColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Classe d'arguments d'evenement de ligne pour la table TBL_REP_LGNCMDCLIENT.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_REP_LGNCMDCLIENTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_REP_LGNCMDCLIENTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_REP_LGNCMDCLIENTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_REP_LGNCMDCLIENTRow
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
