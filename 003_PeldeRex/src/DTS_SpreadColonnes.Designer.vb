Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DTS_SpreadColonnes"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class DTS_SpreadColonnes
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_SpreadColonne As TBL_SpreadColonneDataTable
    
    Private tableTBL_SPREAD As TBL_SPREADDataTable
    
    Private tableFILTREGRID As FILTREGRIDDataTable
    
    Private tableFILTREGRIDCOLUMN As FILTREGRIDCOLUMNDataTable
    
    Private relationfk_filtregrid_idspread_spread_idspread As Global.System.Data.DataRelation
    
    Private relationfk_FILTREGRIDCOLUMN_idfiltregrid_filtregrid_id As Global.System.Data.DataRelation
    
    Private relationfk_filtregrid_idspread_spread_idspread1 As Global.System.Data.DataRelation
    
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
        If (Me.IsBinarySerialized(info, context) = True) Then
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
            If (Not (ds.Tables("TBL_SpreadColonne")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_SpreadColonneDataTable(ds.Tables("TBL_SpreadColonne")))
            End If
            If (Not (ds.Tables("TBL_SPREAD")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_SPREADDataTable(ds.Tables("TBL_SPREAD")))
            End If
            If (Not (ds.Tables("FILTREGRID")) Is Nothing) Then
                MyBase.Tables.Add(New FILTREGRIDDataTable(ds.Tables("FILTREGRID")))
            End If
            If (Not (ds.Tables("FILTREGRIDCOLUMN")) Is Nothing) Then
                MyBase.Tables.Add(New FILTREGRIDCOLUMNDataTable(ds.Tables("FILTREGRIDCOLUMN")))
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
    Public ReadOnly Property TBL_SpreadColonne() As TBL_SpreadColonneDataTable
        Get
            Return Me.tableTBL_SpreadColonne
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_SPREAD() As TBL_SPREADDataTable
        Get
            Return Me.tableTBL_SPREAD
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FILTREGRID() As FILTREGRIDDataTable
        Get
            Return Me.tableFILTREGRID
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property FILTREGRIDCOLUMN() As FILTREGRIDCOLUMNDataTable
        Get
            Return Me.tableFILTREGRIDCOLUMN
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(value As Global.System.Data.SchemaSerializationMode)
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
        Dim cln As DTS_SpreadColonnes = CType(MyBase.Clone,DTS_SpreadColonnes)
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
            If (Not (ds.Tables("TBL_SpreadColonne")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_SpreadColonneDataTable(ds.Tables("TBL_SpreadColonne")))
            End If
            If (Not (ds.Tables("TBL_SPREAD")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_SPREADDataTable(ds.Tables("TBL_SPREAD")))
            End If
            If (Not (ds.Tables("FILTREGRID")) Is Nothing) Then
                MyBase.Tables.Add(New FILTREGRIDDataTable(ds.Tables("FILTREGRID")))
            End If
            If (Not (ds.Tables("FILTREGRIDCOLUMN")) Is Nothing) Then
                MyBase.Tables.Add(New FILTREGRIDCOLUMNDataTable(ds.Tables("FILTREGRIDCOLUMN")))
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
        Me.tableTBL_SpreadColonne = CType(MyBase.Tables("TBL_SpreadColonne"),TBL_SpreadColonneDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_SpreadColonne) Is Nothing) Then
                Me.tableTBL_SpreadColonne.InitVars
            End If
        End If
        Me.tableTBL_SPREAD = CType(MyBase.Tables("TBL_SPREAD"),TBL_SPREADDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_SPREAD) Is Nothing) Then
                Me.tableTBL_SPREAD.InitVars
            End If
        End If
        Me.tableFILTREGRID = CType(MyBase.Tables("FILTREGRID"),FILTREGRIDDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFILTREGRID) Is Nothing) Then
                Me.tableFILTREGRID.InitVars
            End If
        End If
        Me.tableFILTREGRIDCOLUMN = CType(MyBase.Tables("FILTREGRIDCOLUMN"),FILTREGRIDCOLUMNDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFILTREGRIDCOLUMN) Is Nothing) Then
                Me.tableFILTREGRIDCOLUMN.InitVars
            End If
        End If
        Me.relationfk_filtregrid_idspread_spread_idspread = Me.Relations("fk_filtregrid_idspread_spread_idspread")
        Me.relationfk_FILTREGRIDCOLUMN_idfiltregrid_filtregrid_id = Me.Relations("fk_FILTREGRIDCOLUMN_idfiltregrid_filtregrid_id")
        Me.relationfk_filtregrid_idspread_spread_idspread1 = Me.Relations("fk_filtregrid_idspread_spread_idspread1")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DTS_SpreadColonnes"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DTS_SpreadColonnes.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_SpreadColonne = New TBL_SpreadColonneDataTable()
        MyBase.Tables.Add(Me.tableTBL_SpreadColonne)
        Me.tableTBL_SPREAD = New TBL_SPREADDataTable()
        MyBase.Tables.Add(Me.tableTBL_SPREAD)
        Me.tableFILTREGRID = New FILTREGRIDDataTable()
        MyBase.Tables.Add(Me.tableFILTREGRID)
        Me.tableFILTREGRIDCOLUMN = New FILTREGRIDCOLUMNDataTable()
        MyBase.Tables.Add(Me.tableFILTREGRIDCOLUMN)
        Me.relationfk_filtregrid_idspread_spread_idspread = New Global.System.Data.DataRelation("fk_filtregrid_idspread_spread_idspread", New Global.System.Data.DataColumn() {Me.tableTBL_SPREAD.IDSPREADColumn}, New Global.System.Data.DataColumn() {Me.tableFILTREGRID.IDSPREADColumn}, false)
        Me.Relations.Add(Me.relationfk_filtregrid_idspread_spread_idspread)
        Me.relationfk_FILTREGRIDCOLUMN_idfiltregrid_filtregrid_id = New Global.System.Data.DataRelation("fk_FILTREGRIDCOLUMN_idfiltregrid_filtregrid_id", New Global.System.Data.DataColumn() {Me.tableFILTREGRID.IDColumn}, New Global.System.Data.DataColumn() {Me.tableFILTREGRIDCOLUMN.IDFILTREGRIDColumn}, false)
        Me.Relations.Add(Me.relationfk_FILTREGRIDCOLUMN_idfiltregrid_filtregrid_id)
        Me.relationfk_filtregrid_idspread_spread_idspread1 = New Global.System.Data.DataRelation("fk_filtregrid_idspread_spread_idspread1", New Global.System.Data.DataColumn() {Me.tableTBL_SpreadColonne.IDSPREADColumn}, New Global.System.Data.DataColumn() {Me.tableFILTREGRID.IDSPREADColumn}, false)
        Me.Relations.Add(Me.relationfk_filtregrid_idspread_spread_idspread1)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_SpreadColonne() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_SPREAD() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeFILTREGRID() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeFILTREGRIDCOLUMN() As Boolean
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
        Dim ds As DTS_SpreadColonnes = New DTS_SpreadColonnes()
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
    
    Public Delegate Sub TBL_SpreadColonneRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_SpreadColonneRowChangeEvent)
    
    Public Delegate Sub TBL_SPREADRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_SPREADRowChangeEvent)
    
    Public Delegate Sub FILTREGRIDRowChangeEventHandler(ByVal sender As Object, ByVal e As FILTREGRIDRowChangeEvent)
    
    Public Delegate Sub FILTREGRIDCOLUMNRowChangeEventHandler(ByVal sender As Object, ByVal e As FILTREGRIDCOLUMNRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TBL_SpreadColonneDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnIDCOLONNE As Global.System.Data.DataColumn
        
        Private columnIDSPREAD As Global.System.Data.DataColumn
        
        Private columnIDCOLPARENT As Global.System.Data.DataColumn
        
        Private columnHEADER As Global.System.Data.DataColumn
        
        Private columnRANGDEFAUT As Global.System.Data.DataColumn
        
        Private columnLOCK As Global.System.Data.DataColumn
        
        Private columnPOIDS As Global.System.Data.DataColumn
        
        Private columnNOMCHAMPS As Global.System.Data.DataColumn
        
        Private columnCOLUMNTYPE As Global.System.Data.DataColumn
        
        Private columnREADONLY As Global.System.Data.DataColumn
        
        Private columnHALIGN As Global.System.Data.DataColumn
        
        Private columnPRIVATE As Global.System.Data.DataColumn
        
        Private columnVISIBLEDEFAUT As Global.System.Data.DataColumn
        
        Private columnWIDTHDEFAUT As Global.System.Data.DataColumn
        
        Private columnCOMPULSORY As Global.System.Data.DataColumn
        
        Private columnTOSAVE As Global.System.Data.DataColumn
        
        Private columnPRIMARYKEY As Global.System.Data.DataColumn
        
        Private columnFLAGTEXT As Global.System.Data.DataColumn
        
        Private columnFLAGFILTRE As Global.System.Data.DataColumn
        
        Private columnSELECTTOPDEFAUT As Global.System.Data.DataColumn
        
        Private columnSELECT As Global.System.Data.DataColumn
        
        Private columnWHERE As Global.System.Data.DataColumn
        
        Private columnrang As Global.System.Data.DataColumn
        
        Private columnvisible As Global.System.Data.DataColumn
        
        Private columnwidth As Global.System.Data.DataColumn
        
        Private columnnew As Global.System.Data.DataColumn
        
        Private columnUSER As Global.System.Data.DataColumn
        
        Private columnDATE As Global.System.Data.DataColumn
        
        Private columnFORMAT As Global.System.Data.DataColumn
        
        Private columnCOLOR As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_SpreadColonne"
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
        Public ReadOnly Property IDCOLONNEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCOLONNE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDSPREADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDSPREAD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCOLPARENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCOLPARENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HEADERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHEADER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RANGDEFAUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRANGDEFAUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LOCKColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLOCK
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property POIDSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPOIDS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NOMCHAMPSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMCHAMPS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COLUMNTYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOLUMNTYPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property READONLYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREADONLY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HALIGNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHALIGN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRIVATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIVATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VISIBLEDEFAUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVISIBLEDEFAUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WIDTHDEFAUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWIDTHDEFAUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COMPULSORYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMPULSORY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOSAVEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOSAVE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRIMARYKEYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIMARYKEY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FLAGTEXTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFLAGTEXT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FLAGFILTREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFLAGFILTRE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SELECTTOPDEFAUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSELECTTOPDEFAUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SELECTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSELECT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WHEREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWHERE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property rangColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrang
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property visibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvisible
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property widthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnwidth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property newColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnew
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property USERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FORMATColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFORMAT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COLORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOLOR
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_SpreadColonneRow
            Get
                Return CType(Me.Rows(index),TBL_SpreadColonneRow)
            End Get
        End Property
        
        Public Event TBL_SpreadColonneRowChanging As TBL_SpreadColonneRowChangeEventHandler
        
        Public Event TBL_SpreadColonneRowChanged As TBL_SpreadColonneRowChangeEventHandler
        
        Public Event TBL_SpreadColonneRowDeleting As TBL_SpreadColonneRowChangeEventHandler
        
        Public Event TBL_SpreadColonneRowDeleted As TBL_SpreadColonneRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_SpreadColonneRow(ByVal row As TBL_SpreadColonneRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_SpreadColonneRow(ByVal IDCOLONNE As Integer, ByVal IDSPREAD As Integer, ByVal IDCOLPARENT As Integer, ByVal HEADER As String, ByVal RANGDEFAUT As Integer, ByVal LOCK As Integer, ByVal POIDS As Integer, ByVal NOMCHAMPS As String, ByVal COLUMNTYPE As String, ByVal _READONLY As Boolean, ByVal HALIGN As String, ByVal _PRIVATE As Boolean, ByVal VISIBLEDEFAUT As Boolean, ByVal WIDTHDEFAUT As Integer, ByVal COMPULSORY As Boolean, ByVal TOSAVE As Boolean, ByVal PRIMARYKEY As Boolean, ByVal FLAGTEXT As Boolean, ByVal FLAGFILTRE As Boolean, ByVal SELECTTOPDEFAUT As Integer, ByVal _SELECT As String, ByVal WHERE As String, ByVal rang As Integer, ByVal visible As Boolean, ByVal width As Integer, ByVal _new As Boolean, ByVal USER As Integer, ByVal _DATE As Date, ByVal FORMAT As String, ByVal COLOR As String) As TBL_SpreadColonneRow
            Dim rowTBL_SpreadColonneRow As TBL_SpreadColonneRow = CType(Me.NewRow,TBL_SpreadColonneRow)
            Dim columnValuesArray() As Object = New Object() {IDCOLONNE, IDSPREAD, IDCOLPARENT, HEADER, RANGDEFAUT, LOCK, POIDS, NOMCHAMPS, COLUMNTYPE, _READONLY, HALIGN, _PRIVATE, VISIBLEDEFAUT, WIDTHDEFAUT, COMPULSORY, TOSAVE, PRIMARYKEY, FLAGTEXT, FLAGFILTRE, SELECTTOPDEFAUT, _SELECT, WHERE, rang, visible, width, _new, USER, _DATE, FORMAT, COLOR}
            rowTBL_SpreadColonneRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_SpreadColonneRow)
            Return rowTBL_SpreadColonneRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByIDCOLONNE(ByVal IDCOLONNE As Integer) As TBL_SpreadColonneRow
            Return CType(Me.Rows.Find(New Object() {IDCOLONNE}),TBL_SpreadColonneRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_SpreadColonneDataTable = CType(MyBase.Clone,TBL_SpreadColonneDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_SpreadColonneDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIDCOLONNE = MyBase.Columns("IDCOLONNE")
            Me.columnIDSPREAD = MyBase.Columns("IDSPREAD")
            Me.columnIDCOLPARENT = MyBase.Columns("IDCOLPARENT")
            Me.columnHEADER = MyBase.Columns("HEADER")
            Me.columnRANGDEFAUT = MyBase.Columns("RANGDEFAUT")
            Me.columnLOCK = MyBase.Columns("LOCK")
            Me.columnPOIDS = MyBase.Columns("POIDS")
            Me.columnNOMCHAMPS = MyBase.Columns("NOMCHAMPS")
            Me.columnCOLUMNTYPE = MyBase.Columns("COLUMNTYPE")
            Me.columnREADONLY = MyBase.Columns("READONLY")
            Me.columnHALIGN = MyBase.Columns("HALIGN")
            Me.columnPRIVATE = MyBase.Columns("PRIVATE")
            Me.columnVISIBLEDEFAUT = MyBase.Columns("VISIBLEDEFAUT")
            Me.columnWIDTHDEFAUT = MyBase.Columns("WIDTHDEFAUT")
            Me.columnCOMPULSORY = MyBase.Columns("COMPULSORY")
            Me.columnTOSAVE = MyBase.Columns("TOSAVE")
            Me.columnPRIMARYKEY = MyBase.Columns("PRIMARYKEY")
            Me.columnFLAGTEXT = MyBase.Columns("FLAGTEXT")
            Me.columnFLAGFILTRE = MyBase.Columns("FLAGFILTRE")
            Me.columnSELECTTOPDEFAUT = MyBase.Columns("SELECTTOPDEFAUT")
            Me.columnSELECT = MyBase.Columns("SELECT")
            Me.columnWHERE = MyBase.Columns("WHERE")
            Me.columnrang = MyBase.Columns("rang")
            Me.columnvisible = MyBase.Columns("visible")
            Me.columnwidth = MyBase.Columns("width")
            Me.columnnew = MyBase.Columns("new")
            Me.columnUSER = MyBase.Columns("USER")
            Me.columnDATE = MyBase.Columns("DATE")
            Me.columnFORMAT = MyBase.Columns("FORMAT")
            Me.columnCOLOR = MyBase.Columns("COLOR")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIDCOLONNE = New Global.System.Data.DataColumn("IDCOLONNE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCOLONNE)
            Me.columnIDSPREAD = New Global.System.Data.DataColumn("IDSPREAD", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDSPREAD)
            Me.columnIDCOLPARENT = New Global.System.Data.DataColumn("IDCOLPARENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCOLPARENT)
            Me.columnHEADER = New Global.System.Data.DataColumn("HEADER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHEADER)
            Me.columnRANGDEFAUT = New Global.System.Data.DataColumn("RANGDEFAUT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRANGDEFAUT)
            Me.columnLOCK = New Global.System.Data.DataColumn("LOCK", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLOCK)
            Me.columnPOIDS = New Global.System.Data.DataColumn("POIDS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPOIDS)
            Me.columnNOMCHAMPS = New Global.System.Data.DataColumn("NOMCHAMPS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMCHAMPS)
            Me.columnCOLUMNTYPE = New Global.System.Data.DataColumn("COLUMNTYPE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOLUMNTYPE)
            Me.columnREADONLY = New Global.System.Data.DataColumn("READONLY", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.columnREADONLY.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "READONLYColumn")
            Me.columnREADONLY.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnREADONLY")
            Me.columnREADONLY.ExtendedProperties.Add("Generator_UserColumnName", "READONLY")
            MyBase.Columns.Add(Me.columnREADONLY)
            Me.columnHALIGN = New Global.System.Data.DataColumn("HALIGN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHALIGN)
            Me.columnPRIVATE = New Global.System.Data.DataColumn("PRIVATE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.columnPRIVATE.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "PRIVATEColumn")
            Me.columnPRIVATE.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnPRIVATE")
            Me.columnPRIVATE.ExtendedProperties.Add("Generator_UserColumnName", "PRIVATE")
            MyBase.Columns.Add(Me.columnPRIVATE)
            Me.columnVISIBLEDEFAUT = New Global.System.Data.DataColumn("VISIBLEDEFAUT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVISIBLEDEFAUT)
            Me.columnWIDTHDEFAUT = New Global.System.Data.DataColumn("WIDTHDEFAUT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWIDTHDEFAUT)
            Me.columnCOMPULSORY = New Global.System.Data.DataColumn("COMPULSORY", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMPULSORY)
            Me.columnTOSAVE = New Global.System.Data.DataColumn("TOSAVE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOSAVE)
            Me.columnPRIMARYKEY = New Global.System.Data.DataColumn("PRIMARYKEY", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIMARYKEY)
            Me.columnFLAGTEXT = New Global.System.Data.DataColumn("FLAGTEXT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFLAGTEXT)
            Me.columnFLAGFILTRE = New Global.System.Data.DataColumn("FLAGFILTRE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFLAGFILTRE)
            Me.columnSELECTTOPDEFAUT = New Global.System.Data.DataColumn("SELECTTOPDEFAUT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSELECTTOPDEFAUT)
            Me.columnSELECT = New Global.System.Data.DataColumn("SELECT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.columnSELECT.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "SELECTColumn")
            Me.columnSELECT.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnSELECT")
            Me.columnSELECT.ExtendedProperties.Add("Generator_UserColumnName", "SELECT")
            MyBase.Columns.Add(Me.columnSELECT)
            Me.columnWHERE = New Global.System.Data.DataColumn("WHERE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWHERE)
            Me.columnrang = New Global.System.Data.DataColumn("rang", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrang)
            Me.columnvisible = New Global.System.Data.DataColumn("visible", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvisible)
            Me.columnwidth = New Global.System.Data.DataColumn("width", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwidth)
            Me.columnnew = New Global.System.Data.DataColumn("new", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.columnnew.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "newColumn")
            Me.columnnew.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnnew")
            Me.columnnew.ExtendedProperties.Add("Generator_UserColumnName", "new")
            MyBase.Columns.Add(Me.columnnew)
            Me.columnUSER = New Global.System.Data.DataColumn("USER", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSER)
            Me.columnDATE = New Global.System.Data.DataColumn("DATE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.columnDATE.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "DATEColumn")
            Me.columnDATE.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnDATE")
            Me.columnDATE.ExtendedProperties.Add("Generator_UserColumnName", "DATE")
            MyBase.Columns.Add(Me.columnDATE)
            Me.columnFORMAT = New Global.System.Data.DataColumn("FORMAT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFORMAT)
            Me.columnCOLOR = New Global.System.Data.DataColumn("COLOR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOLOR)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIDCOLONNE}, true))
            Me.columnIDCOLONNE.AllowDBNull = false
            Me.columnIDCOLONNE.Unique = true
            Me.columnHEADER.DefaultValue = CType("",String)
            Me.columnHEADER.MaxLength = 50
            Me.columnNOMCHAMPS.DefaultValue = CType("",String)
            Me.columnNOMCHAMPS.MaxLength = 50
            Me.columnCOLUMNTYPE.DefaultValue = CType("",String)
            Me.columnCOLUMNTYPE.MaxLength = 2
            Me.columnHALIGN.MaxLength = 1
            Me.columnSELECT.MaxLength = 800
            Me.columnWHERE.MaxLength = 800
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_SpreadColonneRow() As TBL_SpreadColonneRow
            Return CType(Me.NewRow,TBL_SpreadColonneRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_SpreadColonneRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_SpreadColonneRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_SpreadColonneRowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_SpreadColonneRowChanged(Me, New TBL_SpreadColonneRowChangeEvent(CType(e.Row,TBL_SpreadColonneRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_SpreadColonneRowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_SpreadColonneRowChanging(Me, New TBL_SpreadColonneRowChangeEvent(CType(e.Row,TBL_SpreadColonneRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_SpreadColonneRowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_SpreadColonneRowDeleted(Me, New TBL_SpreadColonneRowChangeEvent(CType(e.Row,TBL_SpreadColonneRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_SpreadColonneRowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_SpreadColonneRowDeleting(Me, New TBL_SpreadColonneRowChangeEvent(CType(e.Row,TBL_SpreadColonneRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_SpreadColonneRow(ByVal row As TBL_SpreadColonneRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_SpreadColonnes = New DTS_SpreadColonnes()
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
            attribute2.FixedValue = "TBL_SpreadColonneDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TBL_SPREADDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnIDSPREAD As Global.System.Data.DataColumn
        
        Private columnNOM As Global.System.Data.DataColumn
        
        Private columnNEW As Global.System.Data.DataColumn
        
        Private columnNOMTABLE As Global.System.Data.DataColumn
        
        Private columnNOMVUE As Global.System.Data.DataColumn
        
        Private columnFIXE As Global.System.Data.DataColumn
        
        Private columnREADONLY As Global.System.Data.DataColumn
        
        Private columnISPROC As Global.System.Data.DataColumn
        
        Private columnISOBJET As Global.System.Data.DataColumn
        
        Private columnUSETM As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_SPREAD"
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
        Public ReadOnly Property IDSPREADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDSPREAD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NEWColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNEW
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NOMTABLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMTABLE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NOMVUEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMVUE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FIXEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFIXE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property READONLYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREADONLY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ISPROCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnISPROC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ISOBJETColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnISOBJET
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property USETMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSETM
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_SPREADRow
            Get
                Return CType(Me.Rows(index),TBL_SPREADRow)
            End Get
        End Property
        
        Public Event TBL_SPREADRowChanging As TBL_SPREADRowChangeEventHandler
        
        Public Event TBL_SPREADRowChanged As TBL_SPREADRowChangeEventHandler
        
        Public Event TBL_SPREADRowDeleting As TBL_SPREADRowChangeEventHandler
        
        Public Event TBL_SPREADRowDeleted As TBL_SPREADRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_SPREADRow(ByVal row As TBL_SPREADRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_SPREADRow(ByVal IDSPREAD As Integer, ByVal NOM As String, ByVal _NEW As Boolean, ByVal NOMTABLE As String, ByVal NOMVUE As String, ByVal FIXE As Boolean, ByVal _READONLY As Boolean, ByVal ISPROC As Boolean, ByVal ISOBJET As Boolean, ByVal USETM As Boolean) As TBL_SPREADRow
            Dim rowTBL_SPREADRow As TBL_SPREADRow = CType(Me.NewRow,TBL_SPREADRow)
            Dim columnValuesArray() As Object = New Object() {IDSPREAD, NOM, _NEW, NOMTABLE, NOMVUE, FIXE, _READONLY, ISPROC, ISOBJET, USETM}
            rowTBL_SPREADRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_SPREADRow)
            Return rowTBL_SPREADRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByIDSPREAD(ByVal IDSPREAD As Integer) As TBL_SPREADRow
            Return CType(Me.Rows.Find(New Object() {IDSPREAD}),TBL_SPREADRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_SPREADDataTable = CType(MyBase.Clone,TBL_SPREADDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_SPREADDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIDSPREAD = MyBase.Columns("IDSPREAD")
            Me.columnNOM = MyBase.Columns("NOM")
            Me.columnNEW = MyBase.Columns("NEW")
            Me.columnNOMTABLE = MyBase.Columns("NOMTABLE")
            Me.columnNOMVUE = MyBase.Columns("NOMVUE")
            Me.columnFIXE = MyBase.Columns("FIXE")
            Me.columnREADONLY = MyBase.Columns("READONLY")
            Me.columnISPROC = MyBase.Columns("ISPROC")
            Me.columnISOBJET = MyBase.Columns("ISOBJET")
            Me.columnUSETM = MyBase.Columns("USETM")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIDSPREAD = New Global.System.Data.DataColumn("IDSPREAD", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDSPREAD)
            Me.columnNOM = New Global.System.Data.DataColumn("NOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOM)
            Me.columnNEW = New Global.System.Data.DataColumn("NEW", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.columnNEW.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "NEWColumn")
            Me.columnNEW.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnNEW")
            Me.columnNEW.ExtendedProperties.Add("Generator_UserColumnName", "NEW")
            MyBase.Columns.Add(Me.columnNEW)
            Me.columnNOMTABLE = New Global.System.Data.DataColumn("NOMTABLE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMTABLE)
            Me.columnNOMVUE = New Global.System.Data.DataColumn("NOMVUE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMVUE)
            Me.columnFIXE = New Global.System.Data.DataColumn("FIXE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFIXE)
            Me.columnREADONLY = New Global.System.Data.DataColumn("READONLY", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            Me.columnREADONLY.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "READONLYColumn")
            Me.columnREADONLY.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnREADONLY")
            Me.columnREADONLY.ExtendedProperties.Add("Generator_UserColumnName", "READONLY")
            MyBase.Columns.Add(Me.columnREADONLY)
            Me.columnISPROC = New Global.System.Data.DataColumn("ISPROC", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnISPROC)
            Me.columnISOBJET = New Global.System.Data.DataColumn("ISOBJET", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnISOBJET)
            Me.columnUSETM = New Global.System.Data.DataColumn("USETM", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSETM)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnIDSPREAD}, true))
            Me.columnIDSPREAD.AllowDBNull = false
            Me.columnIDSPREAD.Unique = true
            Me.columnNOM.MaxLength = 1000
            Me.columnNOMTABLE.MaxLength = 1000
            Me.columnNOMVUE.MaxLength = 1000
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_SPREADRow() As TBL_SPREADRow
            Return CType(Me.NewRow,TBL_SPREADRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_SPREADRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_SPREADRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_SPREADRowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_SPREADRowChanged(Me, New TBL_SPREADRowChangeEvent(CType(e.Row,TBL_SPREADRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_SPREADRowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_SPREADRowChanging(Me, New TBL_SPREADRowChangeEvent(CType(e.Row,TBL_SPREADRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_SPREADRowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_SPREADRowDeleted(Me, New TBL_SPREADRowChangeEvent(CType(e.Row,TBL_SPREADRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_SPREADRowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_SPREADRowDeleting(Me, New TBL_SPREADRowChangeEvent(CType(e.Row,TBL_SPREADRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_SPREADRow(ByVal row As TBL_SPREADRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_SpreadColonnes = New DTS_SpreadColonnes()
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
            attribute2.FixedValue = "TBL_SPREADDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class FILTREGRIDDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnIDSPREAD As Global.System.Data.DataColumn
        
        Private columnIDUSER As Global.System.Data.DataColumn
        
        Private columnDEFAUT As Global.System.Data.DataColumn
        
        Private columnNOM As Global.System.Data.DataColumn
        
        Private columnTRI As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "FILTREGRID"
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
        Public ReadOnly Property IDSPREADColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDSPREAD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDUSERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDUSER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DEFAUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDEFAUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TRIColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTRI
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As FILTREGRIDRow
            Get
                Return CType(Me.Rows(index),FILTREGRIDRow)
            End Get
        End Property
        
        Public Event FILTREGRIDRowChanging As FILTREGRIDRowChangeEventHandler
        
        Public Event FILTREGRIDRowChanged As FILTREGRIDRowChangeEventHandler
        
        Public Event FILTREGRIDRowDeleting As FILTREGRIDRowChangeEventHandler
        
        Public Event FILTREGRIDRowDeleted As FILTREGRIDRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddFILTREGRIDRow(ByVal row As FILTREGRIDRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddFILTREGRIDRow(ByVal parentTBL_SPREADRowByfk_filtregrid_idspread_spread_idspread As TBL_SPREADRow, ByVal IDUSER As Integer, ByVal DEFAUT As Boolean, ByVal NOM As String, ByVal TRI As String) As FILTREGRIDRow
            Dim rowFILTREGRIDRow As FILTREGRIDRow = CType(Me.NewRow,FILTREGRIDRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, IDUSER, DEFAUT, NOM, TRI}
            If (Not (parentTBL_SPREADRowByfk_filtregrid_idspread_spread_idspread) Is Nothing) Then
                columnValuesArray(1) = parentTBL_SPREADRowByfk_filtregrid_idspread_spread_idspread(0)
            End If
            rowFILTREGRIDRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowFILTREGRIDRow)
            Return rowFILTREGRIDRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByID(ByVal ID As Integer) As FILTREGRIDRow
            Return CType(Me.Rows.Find(New Object() {ID}),FILTREGRIDRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FILTREGRIDDataTable = CType(MyBase.Clone,FILTREGRIDDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FILTREGRIDDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnIDSPREAD = MyBase.Columns("IDSPREAD")
            Me.columnIDUSER = MyBase.Columns("IDUSER")
            Me.columnDEFAUT = MyBase.Columns("DEFAUT")
            Me.columnNOM = MyBase.Columns("NOM")
            Me.columnTRI = MyBase.Columns("TRI")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnIDSPREAD = New Global.System.Data.DataColumn("IDSPREAD", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDSPREAD)
            Me.columnIDUSER = New Global.System.Data.DataColumn("IDUSER", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDUSER)
            Me.columnDEFAUT = New Global.System.Data.DataColumn("DEFAUT", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDEFAUT)
            Me.columnNOM = New Global.System.Data.DataColumn("NOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOM)
            Me.columnTRI = New Global.System.Data.DataColumn("TRI", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRI)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
            Me.columnNOM.MaxLength = 1000
            Me.columnTRI.MaxLength = 1000
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewFILTREGRIDRow() As FILTREGRIDRow
            Return CType(Me.NewRow,FILTREGRIDRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FILTREGRIDRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FILTREGRIDRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.FILTREGRIDRowChangedEvent) Is Nothing) Then
                RaiseEvent FILTREGRIDRowChanged(Me, New FILTREGRIDRowChangeEvent(CType(e.Row,FILTREGRIDRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.FILTREGRIDRowChangingEvent) Is Nothing) Then
                RaiseEvent FILTREGRIDRowChanging(Me, New FILTREGRIDRowChangeEvent(CType(e.Row,FILTREGRIDRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.FILTREGRIDRowDeletedEvent) Is Nothing) Then
                RaiseEvent FILTREGRIDRowDeleted(Me, New FILTREGRIDRowChangeEvent(CType(e.Row,FILTREGRIDRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.FILTREGRIDRowDeletingEvent) Is Nothing) Then
                RaiseEvent FILTREGRIDRowDeleting(Me, New FILTREGRIDRowChangeEvent(CType(e.Row,FILTREGRIDRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveFILTREGRIDRow(ByVal row As FILTREGRIDRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_SpreadColonnes = New DTS_SpreadColonnes()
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
            attribute2.FixedValue = "FILTREGRIDDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class FILTREGRIDCOLUMNDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnIDFILTREGRID As Global.System.Data.DataColumn
        
        Private columnIDSPREADCOLUMN As Global.System.Data.DataColumn
        
        Private columnFILTRE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "FILTREGRIDCOLUMN"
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
        Public ReadOnly Property IDFILTREGRIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDFILTREGRID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDSPREADCOLUMNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDSPREADCOLUMN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FILTREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFILTRE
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As FILTREGRIDCOLUMNRow
            Get
                Return CType(Me.Rows(index),FILTREGRIDCOLUMNRow)
            End Get
        End Property
        
        Public Event FILTREGRIDCOLUMNRowChanging As FILTREGRIDCOLUMNRowChangeEventHandler
        
        Public Event FILTREGRIDCOLUMNRowChanged As FILTREGRIDCOLUMNRowChangeEventHandler
        
        Public Event FILTREGRIDCOLUMNRowDeleting As FILTREGRIDCOLUMNRowChangeEventHandler
        
        Public Event FILTREGRIDCOLUMNRowDeleted As FILTREGRIDCOLUMNRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddFILTREGRIDCOLUMNRow(ByVal row As FILTREGRIDCOLUMNRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddFILTREGRIDCOLUMNRow(ByVal parentFILTREGRIDRowByfk_FILTREGRIDCOLUMN_idfiltregrid_filtregrid_id As FILTREGRIDRow, ByVal IDSPREADCOLUMN As Integer, ByVal FILTRE As String) As FILTREGRIDCOLUMNRow
            Dim rowFILTREGRIDCOLUMNRow As FILTREGRIDCOLUMNRow = CType(Me.NewRow,FILTREGRIDCOLUMNRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Nothing, IDSPREADCOLUMN, FILTRE}
            If (Not (parentFILTREGRIDRowByfk_FILTREGRIDCOLUMN_idfiltregrid_filtregrid_id) Is Nothing) Then
                columnValuesArray(1) = parentFILTREGRIDRowByfk_FILTREGRIDCOLUMN_idfiltregrid_filtregrid_id(0)
            End If
            rowFILTREGRIDCOLUMNRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowFILTREGRIDCOLUMNRow)
            Return rowFILTREGRIDCOLUMNRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByID(ByVal ID As Integer) As FILTREGRIDCOLUMNRow
            Return CType(Me.Rows.Find(New Object() {ID}),FILTREGRIDCOLUMNRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As FILTREGRIDCOLUMNDataTable = CType(MyBase.Clone,FILTREGRIDCOLUMNDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New FILTREGRIDCOLUMNDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnIDFILTREGRID = MyBase.Columns("IDFILTREGRID")
            Me.columnIDSPREADCOLUMN = MyBase.Columns("IDSPREADCOLUMN")
            Me.columnFILTRE = MyBase.Columns("FILTRE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnIDFILTREGRID = New Global.System.Data.DataColumn("IDFILTREGRID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDFILTREGRID)
            Me.columnIDSPREADCOLUMN = New Global.System.Data.DataColumn("IDSPREADCOLUMN", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDSPREADCOLUMN)
            Me.columnFILTRE = New Global.System.Data.DataColumn("FILTRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFILTRE)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnID}, true))
            Me.columnID.AutoIncrement = true
            Me.columnID.AllowDBNull = false
            Me.columnID.ReadOnly = true
            Me.columnID.Unique = true
            Me.columnFILTRE.MaxLength = 1000
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewFILTREGRIDCOLUMNRow() As FILTREGRIDCOLUMNRow
            Return CType(Me.NewRow,FILTREGRIDCOLUMNRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New FILTREGRIDCOLUMNRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(FILTREGRIDCOLUMNRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.FILTREGRIDCOLUMNRowChangedEvent) Is Nothing) Then
                RaiseEvent FILTREGRIDCOLUMNRowChanged(Me, New FILTREGRIDCOLUMNRowChangeEvent(CType(e.Row,FILTREGRIDCOLUMNRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.FILTREGRIDCOLUMNRowChangingEvent) Is Nothing) Then
                RaiseEvent FILTREGRIDCOLUMNRowChanging(Me, New FILTREGRIDCOLUMNRowChangeEvent(CType(e.Row,FILTREGRIDCOLUMNRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.FILTREGRIDCOLUMNRowDeletedEvent) Is Nothing) Then
                RaiseEvent FILTREGRIDCOLUMNRowDeleted(Me, New FILTREGRIDCOLUMNRowChangeEvent(CType(e.Row,FILTREGRIDCOLUMNRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.FILTREGRIDCOLUMNRowDeletingEvent) Is Nothing) Then
                RaiseEvent FILTREGRIDCOLUMNRowDeleting(Me, New FILTREGRIDCOLUMNRowChangeEvent(CType(e.Row,FILTREGRIDCOLUMNRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveFILTREGRIDCOLUMNRow(ByVal row As FILTREGRIDCOLUMNRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_SpreadColonnes = New DTS_SpreadColonnes()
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
            attribute2.FixedValue = "FILTREGRIDCOLUMNDataTable"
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
    Partial Public Class TBL_SpreadColonneRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_SpreadColonne As TBL_SpreadColonneDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_SpreadColonne = CType(Me.Table,TBL_SpreadColonneDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCOLONNE() As Integer
            Get
                Return CType(Me(Me.tableTBL_SpreadColonne.IDCOLONNEColumn),Integer)
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.IDCOLONNEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDSPREAD() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.IDSPREADColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSPREAD' dans la table 'TBL_SpreadColonne' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.IDSPREADColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCOLPARENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.IDCOLPARENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCOLPARENT' dans la table 'TBL_SpreadColonne' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.IDCOLPARENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HEADER() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.HEADERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'HEADER' dans la table 'TBL_SpreadColonne' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.HEADERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RANGDEFAUT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.RANGDEFAUTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'RANGDEFAUT' dans la table 'TBL_SpreadColonne' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.RANGDEFAUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LOCK() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.LOCKColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LOCK' dans la table 'TBL_SpreadColonne' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.LOCKColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property POIDS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.POIDSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'POIDS' dans la table 'TBL_SpreadColonne' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.POIDSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOMCHAMPS() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.NOMCHAMPSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOMCHAMPS' dans la table 'TBL_SpreadColonne' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.NOMCHAMPSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COLUMNTYPE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.COLUMNTYPEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COLUMNTYPE' dans la table 'TBL_SpreadColonne' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.COLUMNTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _READONLY() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.READONLYColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'READONLY' dans la table 'TBL_SpreadColonne' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.READONLYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HALIGN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.HALIGNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'HALIGN' dans la table 'TBL_SpreadColonne' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.HALIGNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _PRIVATE() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.PRIVATEColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIVATE' dans la table 'TBL_SpreadColonne' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.PRIVATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VISIBLEDEFAUT() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.VISIBLEDEFAUTColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'VISIBLEDEFAUT' dans la table 'TBL_SpreadColonne' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.VISIBLEDEFAUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WIDTHDEFAUT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.WIDTHDEFAUTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'WIDTHDEFAUT' dans la table 'TBL_SpreadColonne' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.WIDTHDEFAUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMPULSORY() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.COMPULSORYColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMPULSORY' dans la table 'TBL_SpreadColonne' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.COMPULSORYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOSAVE() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.TOSAVEColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TOSAVE' dans la table 'TBL_SpreadColonne' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.TOSAVEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIMARYKEY() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.PRIMARYKEYColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIMARYKEY' dans la table 'TBL_SpreadColonne' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.PRIMARYKEYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FLAGTEXT() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.FLAGTEXTColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FLAGTEXT' dans la table 'TBL_SpreadColonne' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.FLAGTEXTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FLAGFILTRE() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.FLAGFILTREColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FLAGFILTRE' dans la table 'TBL_SpreadColonne' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.FLAGFILTREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SELECTTOPDEFAUT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.SELECTTOPDEFAUTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SELECTTOPDEFAUT' dans la table 'TBL_SpreadColonne' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.SELECTTOPDEFAUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _SELECT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.SELECTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SELECT' dans la table 'TBL_SpreadColonne' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.SELECTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WHERE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.WHEREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'WHERE' dans la table 'TBL_SpreadColonne' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.WHEREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property rang() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.rangColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'rang' dans la table 'TBL_SpreadColonne' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.rangColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property visible() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.visibleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'visible' dans la table 'TBL_SpreadColonne' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.visibleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property width() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.widthColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'width' dans la table 'TBL_SpreadColonne' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.widthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _new() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.newColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'new' dans la table 'TBL_SpreadColonne' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.newColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property USER() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.USERColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'USER' dans la table 'TBL_SpreadColonne' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.USERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _DATE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.DATEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATE' dans la table 'TBL_SpreadColonne' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.DATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FORMAT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.FORMATColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FORMAT' dans la table 'TBL_SpreadColonne' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.FORMATColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COLOR() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SpreadColonne.COLORColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COLOR' dans la table 'TBL_SpreadColonne' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SpreadColonne.COLORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDSPREADNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.IDSPREADColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDSPREADNull()
            Me(Me.tableTBL_SpreadColonne.IDSPREADColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCOLPARENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.IDCOLPARENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCOLPARENTNull()
            Me(Me.tableTBL_SpreadColonne.IDCOLPARENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHEADERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.HEADERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHEADERNull()
            Me(Me.tableTBL_SpreadColonne.HEADERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRANGDEFAUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.RANGDEFAUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRANGDEFAUTNull()
            Me(Me.tableTBL_SpreadColonne.RANGDEFAUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLOCKNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.LOCKColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLOCKNull()
            Me(Me.tableTBL_SpreadColonne.LOCKColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPOIDSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.POIDSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPOIDSNull()
            Me(Me.tableTBL_SpreadColonne.POIDSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMCHAMPSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.NOMCHAMPSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMCHAMPSNull()
            Me(Me.tableTBL_SpreadColonne.NOMCHAMPSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOLUMNTYPENull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.COLUMNTYPEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOLUMNTYPENull()
            Me(Me.tableTBL_SpreadColonne.COLUMNTYPEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_READONLYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.READONLYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_READONLYNull()
            Me(Me.tableTBL_SpreadColonne.READONLYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHALIGNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.HALIGNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHALIGNNull()
            Me(Me.tableTBL_SpreadColonne.HALIGNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_PRIVATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.PRIVATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_PRIVATENull()
            Me(Me.tableTBL_SpreadColonne.PRIVATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVISIBLEDEFAUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.VISIBLEDEFAUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVISIBLEDEFAUTNull()
            Me(Me.tableTBL_SpreadColonne.VISIBLEDEFAUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWIDTHDEFAUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.WIDTHDEFAUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWIDTHDEFAUTNull()
            Me(Me.tableTBL_SpreadColonne.WIDTHDEFAUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMPULSORYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.COMPULSORYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMPULSORYNull()
            Me(Me.tableTBL_SpreadColonne.COMPULSORYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOSAVENull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.TOSAVEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOSAVENull()
            Me(Me.tableTBL_SpreadColonne.TOSAVEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIMARYKEYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.PRIMARYKEYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIMARYKEYNull()
            Me(Me.tableTBL_SpreadColonne.PRIMARYKEYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFLAGTEXTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.FLAGTEXTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFLAGTEXTNull()
            Me(Me.tableTBL_SpreadColonne.FLAGTEXTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFLAGFILTRENull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.FLAGFILTREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFLAGFILTRENull()
            Me(Me.tableTBL_SpreadColonne.FLAGFILTREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSELECTTOPDEFAUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.SELECTTOPDEFAUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSELECTTOPDEFAUTNull()
            Me(Me.tableTBL_SpreadColonne.SELECTTOPDEFAUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_SELECTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.SELECTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_SELECTNull()
            Me(Me.tableTBL_SpreadColonne.SELECTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWHERENull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.WHEREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWHERENull()
            Me(Me.tableTBL_SpreadColonne.WHEREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrangNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.rangColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrangNull()
            Me(Me.tableTBL_SpreadColonne.rangColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvisibleNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.visibleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvisibleNull()
            Me(Me.tableTBL_SpreadColonne.visibleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IswidthNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.widthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetwidthNull()
            Me(Me.tableTBL_SpreadColonne.widthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_newNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.newColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_newNull()
            Me(Me.tableTBL_SpreadColonne.newColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUSERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.USERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUSERNull()
            Me(Me.tableTBL_SpreadColonne.USERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_DATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.DATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_DATENull()
            Me(Me.tableTBL_SpreadColonne.DATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFORMATNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.FORMATColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFORMATNull()
            Me(Me.tableTBL_SpreadColonne.FORMATColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOLORNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SpreadColonne.COLORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOLORNull()
            Me(Me.tableTBL_SpreadColonne.COLORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetFILTREGRIDRows() As FILTREGRIDRow()
            If (Me.Table.ChildRelations("fk_filtregrid_idspread_spread_idspread1") Is Nothing) Then
                Return New FILTREGRIDRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("fk_filtregrid_idspread_spread_idspread1")),FILTREGRIDRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TBL_SPREADRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_SPREAD As TBL_SPREADDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_SPREAD = CType(Me.Table,TBL_SPREADDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDSPREAD() As Integer
            Get
                Return CType(Me(Me.tableTBL_SPREAD.IDSPREADColumn),Integer)
            End Get
            Set
                Me(Me.tableTBL_SPREAD.IDSPREADColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOM() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SPREAD.NOMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOM' dans la table 'TBL_SPREAD' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SPREAD.NOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _NEW() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SPREAD.NEWColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NEW' dans la table 'TBL_SPREAD' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SPREAD.NEWColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOMTABLE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SPREAD.NOMTABLEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOMTABLE' dans la table 'TBL_SPREAD' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SPREAD.NOMTABLEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOMVUE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SPREAD.NOMVUEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOMVUE' dans la table 'TBL_SPREAD' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SPREAD.NOMVUEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FIXE() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SPREAD.FIXEColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FIXE' dans la table 'TBL_SPREAD' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SPREAD.FIXEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _READONLY() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SPREAD.READONLYColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'READONLY' dans la table 'TBL_SPREAD' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SPREAD.READONLYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ISPROC() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SPREAD.ISPROCColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ISPROC' dans la table 'TBL_SPREAD' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SPREAD.ISPROCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ISOBJET() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SPREAD.ISOBJETColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ISOBJET' dans la table 'TBL_SPREAD' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SPREAD.ISOBJETColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property USETM() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_SPREAD.USETMColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'USETM' dans la table 'TBL_SPREAD' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_SPREAD.USETMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SPREAD.NOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMNull()
            Me(Me.tableTBL_SPREAD.NOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_NEWNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SPREAD.NEWColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_NEWNull()
            Me(Me.tableTBL_SPREAD.NEWColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMTABLENull() As Boolean
            Return Me.IsNull(Me.tableTBL_SPREAD.NOMTABLEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMTABLENull()
            Me(Me.tableTBL_SPREAD.NOMTABLEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMVUENull() As Boolean
            Return Me.IsNull(Me.tableTBL_SPREAD.NOMVUEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMVUENull()
            Me(Me.tableTBL_SPREAD.NOMVUEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFIXENull() As Boolean
            Return Me.IsNull(Me.tableTBL_SPREAD.FIXEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFIXENull()
            Me(Me.tableTBL_SPREAD.FIXEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_READONLYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SPREAD.READONLYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_READONLYNull()
            Me(Me.tableTBL_SPREAD.READONLYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsISPROCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SPREAD.ISPROCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetISPROCNull()
            Me(Me.tableTBL_SPREAD.ISPROCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsISOBJETNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SPREAD.ISOBJETColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetISOBJETNull()
            Me(Me.tableTBL_SPREAD.ISOBJETColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUSETMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_SPREAD.USETMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUSETMNull()
            Me(Me.tableTBL_SPREAD.USETMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetFILTREGRIDRows() As FILTREGRIDRow()
            If (Me.Table.ChildRelations("fk_filtregrid_idspread_spread_idspread") Is Nothing) Then
                Return New FILTREGRIDRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("fk_filtregrid_idspread_spread_idspread")),FILTREGRIDRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class FILTREGRIDRow
        Inherits Global.System.Data.DataRow
        
        Private tableFILTREGRID As FILTREGRIDDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableFILTREGRID = CType(Me.Table,FILTREGRIDDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tableFILTREGRID.IDColumn),Integer)
            End Get
            Set
                Me(Me.tableFILTREGRID.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDSPREAD() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFILTREGRID.IDSPREADColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSPREAD' dans la table 'FILTREGRID' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFILTREGRID.IDSPREADColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDUSER() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFILTREGRID.IDUSERColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDUSER' dans la table 'FILTREGRID' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFILTREGRID.IDUSERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DEFAUT() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableFILTREGRID.DEFAUTColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DEFAUT' dans la table 'FILTREGRID' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFILTREGRID.DEFAUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOM() As String
            Get
                Try 
                    Return CType(Me(Me.tableFILTREGRID.NOMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOM' dans la table 'FILTREGRID' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFILTREGRID.NOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TRI() As String
            Get
                Try 
                    Return CType(Me(Me.tableFILTREGRID.TRIColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TRI' dans la table 'FILTREGRID' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFILTREGRID.TRIColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TBL_SPREADRow() As TBL_SPREADRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("fk_filtregrid_idspread_spread_idspread")),TBL_SPREADRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("fk_filtregrid_idspread_spread_idspread"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TBL_SpreadColonneRow() As TBL_SpreadColonneRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("fk_filtregrid_idspread_spread_idspread1")),TBL_SpreadColonneRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("fk_filtregrid_idspread_spread_idspread1"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDSPREADNull() As Boolean
            Return Me.IsNull(Me.tableFILTREGRID.IDSPREADColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDSPREADNull()
            Me(Me.tableFILTREGRID.IDSPREADColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDUSERNull() As Boolean
            Return Me.IsNull(Me.tableFILTREGRID.IDUSERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDUSERNull()
            Me(Me.tableFILTREGRID.IDUSERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDEFAUTNull() As Boolean
            Return Me.IsNull(Me.tableFILTREGRID.DEFAUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEFAUTNull()
            Me(Me.tableFILTREGRID.DEFAUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMNull() As Boolean
            Return Me.IsNull(Me.tableFILTREGRID.NOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMNull()
            Me(Me.tableFILTREGRID.NOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTRINull() As Boolean
            Return Me.IsNull(Me.tableFILTREGRID.TRIColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTRINull()
            Me(Me.tableFILTREGRID.TRIColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetFILTREGRIDCOLUMNRows() As FILTREGRIDCOLUMNRow()
            If (Me.Table.ChildRelations("fk_FILTREGRIDCOLUMN_idfiltregrid_filtregri"& _ 
                    "d_id") Is Nothing) Then
                Return New FILTREGRIDCOLUMNRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("fk_FILTREGRIDCOLUMN_idfiltregrid_filtregrid_id")),FILTREGRIDCOLUMNRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class FILTREGRIDCOLUMNRow
        Inherits Global.System.Data.DataRow
        
        Private tableFILTREGRIDCOLUMN As FILTREGRIDCOLUMNDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableFILTREGRIDCOLUMN = CType(Me.Table,FILTREGRIDCOLUMNDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Return CType(Me(Me.tableFILTREGRIDCOLUMN.IDColumn),Integer)
            End Get
            Set
                Me(Me.tableFILTREGRIDCOLUMN.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDFILTREGRID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFILTREGRIDCOLUMN.IDFILTREGRIDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDFILTREGRID' dans la table 'FILTREGRIDCOLUMN' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableFILTREGRIDCOLUMN.IDFILTREGRIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDSPREADCOLUMN() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableFILTREGRIDCOLUMN.IDSPREADCOLUMNColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSPREADCOLUMN' dans la table 'FILTREGRIDCOLUMN' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFILTREGRIDCOLUMN.IDSPREADCOLUMNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FILTRE() As String
            Get
                Try 
                    Return CType(Me(Me.tableFILTREGRIDCOLUMN.FILTREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FILTRE' dans la table 'FILTREGRIDCOLUMN' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableFILTREGRIDCOLUMN.FILTREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FILTREGRIDRow() As FILTREGRIDRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("fk_FILTREGRIDCOLUMN_idfiltregrid_filtregrid_id")),FILTREGRIDRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("fk_FILTREGRIDCOLUMN_idfiltregrid_filtregrid_id"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDFILTREGRIDNull() As Boolean
            Return Me.IsNull(Me.tableFILTREGRIDCOLUMN.IDFILTREGRIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDFILTREGRIDNull()
            Me(Me.tableFILTREGRIDCOLUMN.IDFILTREGRIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDSPREADCOLUMNNull() As Boolean
            Return Me.IsNull(Me.tableFILTREGRIDCOLUMN.IDSPREADCOLUMNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDSPREADCOLUMNNull()
            Me(Me.tableFILTREGRIDCOLUMN.IDSPREADCOLUMNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFILTRENull() As Boolean
            Return Me.IsNull(Me.tableFILTREGRIDCOLUMN.FILTREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFILTRENull()
            Me(Me.tableFILTREGRIDCOLUMN.FILTREColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_SpreadColonneRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_SpreadColonneRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_SpreadColonneRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_SpreadColonneRow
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
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_SPREADRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_SPREADRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_SPREADRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_SPREADRow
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
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class FILTREGRIDRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As FILTREGRIDRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As FILTREGRIDRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As FILTREGRIDRow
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
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class FILTREGRIDCOLUMNRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As FILTREGRIDCOLUMNRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As FILTREGRIDCOLUMNRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As FILTREGRIDCOLUMNRow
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
