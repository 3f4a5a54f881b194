Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dts_packingList_Print"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dts_packingList_Print
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_PACKINGLIST As TBL_PACKINGLISTDataTable
    
    Private tableTBL_VLGNEXPCLIENT_PKG As TBL_VLGNEXPCLIENT_PKGDataTable
    
    Private tableTBL_VCOORD_OUTLET_FOR_PRINT As TBL_VCOORD_OUTLET_FOR_PRINTDataTable
    
    Private tableTBL_InfoLivraison As TBL_InfoLivraisonDataTable
    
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
            If (Not (ds.Tables("TBL_PACKINGLIST")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_PACKINGLISTDataTable(ds.Tables("TBL_PACKINGLIST")))
            End If
            If (Not (ds.Tables("TBL_VLGNEXPCLIENT_PKG")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VLGNEXPCLIENT_PKGDataTable(ds.Tables("TBL_VLGNEXPCLIENT_PKG")))
            End If
            If (Not (ds.Tables("TBL_VCOORD_OUTLET_FOR_PRINT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VCOORD_OUTLET_FOR_PRINTDataTable(ds.Tables("TBL_VCOORD_OUTLET_FOR_PRINT")))
            End If
            If (Not (ds.Tables("TBL_InfoLivraison")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_InfoLivraisonDataTable(ds.Tables("TBL_InfoLivraison")))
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
    Public ReadOnly Property TBL_PACKINGLIST() As TBL_PACKINGLISTDataTable
        Get
            Return Me.tableTBL_PACKINGLIST
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_VLGNEXPCLIENT_PKG() As TBL_VLGNEXPCLIENT_PKGDataTable
        Get
            Return Me.tableTBL_VLGNEXPCLIENT_PKG
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_VCOORD_OUTLET_FOR_PRINT() As TBL_VCOORD_OUTLET_FOR_PRINTDataTable
        Get
            Return Me.tableTBL_VCOORD_OUTLET_FOR_PRINT
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_InfoLivraison() As TBL_InfoLivraisonDataTable
        Get
            Return Me.tableTBL_InfoLivraison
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
        Dim cln As dts_packingList_Print = CType(MyBase.Clone,dts_packingList_Print)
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
            If (Not (ds.Tables("TBL_PACKINGLIST")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_PACKINGLISTDataTable(ds.Tables("TBL_PACKINGLIST")))
            End If
            If (Not (ds.Tables("TBL_VLGNEXPCLIENT_PKG")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VLGNEXPCLIENT_PKGDataTable(ds.Tables("TBL_VLGNEXPCLIENT_PKG")))
            End If
            If (Not (ds.Tables("TBL_VCOORD_OUTLET_FOR_PRINT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VCOORD_OUTLET_FOR_PRINTDataTable(ds.Tables("TBL_VCOORD_OUTLET_FOR_PRINT")))
            End If
            If (Not (ds.Tables("TBL_InfoLivraison")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_InfoLivraisonDataTable(ds.Tables("TBL_InfoLivraison")))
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
        Me.tableTBL_PACKINGLIST = CType(MyBase.Tables("TBL_PACKINGLIST"),TBL_PACKINGLISTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_PACKINGLIST) Is Nothing) Then
                Me.tableTBL_PACKINGLIST.InitVars
            End If
        End If
        Me.tableTBL_VLGNEXPCLIENT_PKG = CType(MyBase.Tables("TBL_VLGNEXPCLIENT_PKG"),TBL_VLGNEXPCLIENT_PKGDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_VLGNEXPCLIENT_PKG) Is Nothing) Then
                Me.tableTBL_VLGNEXPCLIENT_PKG.InitVars
            End If
        End If
        Me.tableTBL_VCOORD_OUTLET_FOR_PRINT = CType(MyBase.Tables("TBL_VCOORD_OUTLET_FOR_PRINT"),TBL_VCOORD_OUTLET_FOR_PRINTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_VCOORD_OUTLET_FOR_PRINT) Is Nothing) Then
                Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.InitVars
            End If
        End If
        Me.tableTBL_InfoLivraison = CType(MyBase.Tables("TBL_InfoLivraison"),TBL_InfoLivraisonDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_InfoLivraison) Is Nothing) Then
                Me.tableTBL_InfoLivraison.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dts_packingList_Print"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dts_packingList_Print.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_PACKINGLIST = New TBL_PACKINGLISTDataTable()
        MyBase.Tables.Add(Me.tableTBL_PACKINGLIST)
        Me.tableTBL_VLGNEXPCLIENT_PKG = New TBL_VLGNEXPCLIENT_PKGDataTable()
        MyBase.Tables.Add(Me.tableTBL_VLGNEXPCLIENT_PKG)
        Me.tableTBL_VCOORD_OUTLET_FOR_PRINT = New TBL_VCOORD_OUTLET_FOR_PRINTDataTable()
        MyBase.Tables.Add(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT)
        Me.tableTBL_InfoLivraison = New TBL_InfoLivraisonDataTable()
        MyBase.Tables.Add(Me.tableTBL_InfoLivraison)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_PACKINGLIST() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_VLGNEXPCLIENT_PKG() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_VCOORD_OUTLET_FOR_PRINT() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_InfoLivraison() As Boolean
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
        Dim ds As dts_packingList_Print = New dts_packingList_Print()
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
    
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TBL_PACKINGLISTDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_PACKINGLISTRow)
        
        Private columnIDUSER_CREATEUR As Global.System.Data.DataColumn
        
        Private columnIDUNITEPOIDS As Global.System.Data.DataColumn
        
        Private columnDATEPACKING As Global.System.Data.DataColumn
        
        Private columnNBBOITE As Global.System.Data.DataColumn
        
        Private columnTOTALGROSSWEIGHT As Global.System.Data.DataColumn
        
        Private columnDESCRIPTION As Global.System.Data.DataColumn
        
        Private columnNUMCONTRAT As Global.System.Data.DataColumn
        
        Private columnCOMMENT As Global.System.Data.DataColumn
        
        Private columnUSER_CREATEUR As Global.System.Data.DataColumn
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnINCOTERMS As Global.System.Data.DataColumn
        
        Private columnIDCLIENT As Global.System.Data.DataColumn
        
        Private columnIDSITE As Global.System.Data.DataColumn
        
        Private columnCLIENTCODE As Global.System.Data.DataColumn
        
        Private columnTOTALNETWEIGHT As Global.System.Data.DataColumn
        
        Private columnUNITEPOIDS As Global.System.Data.DataColumn
        
        Private columnCLIENTNAME As Global.System.Data.DataColumn
        
        Private columnCARDBOARD As Global.System.Data.DataColumn
        
        Private columnWOODEN As Global.System.Data.DataColumn
        
        Private columnPLASTIC As Global.System.Data.DataColumn
        
        Private columnPALLET As Global.System.Data.DataColumn
        
        Private columnNOMPRINT As Global.System.Data.DataColumn
        
        Private columnNUMDOC As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_PACKINGLIST"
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
        Public ReadOnly Property IDUSER_CREATEURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDUSER_CREATEUR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDUNITEPOIDSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDUNITEPOIDS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATEPACKINGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATEPACKING
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NBBOITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNBBOITE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALGROSSWEIGHTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALGROSSWEIGHT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESCRIPTIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPTION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUMCONTRATColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMCONTRAT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COMMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMMENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property USER_CREATEURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSER_CREATEUR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property INCOTERMSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnINCOTERMS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCLIENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDSITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDSITE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CLIENTCODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCLIENTCODE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALNETWEIGHTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALNETWEIGHT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UNITEPOIDSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUNITEPOIDS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CLIENTNAMEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCLIENTNAME
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CARDBOARDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCARDBOARD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WOODENColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWOODEN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PLASTICColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPLASTIC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PALLETColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPALLET
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NOMPRINTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMPRINT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUMDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMDOC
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_PACKINGLISTRow
            Get
                Return CType(Me.Rows(index),TBL_PACKINGLISTRow)
            End Get
        End Property
        
        Public Event TBL_PACKINGLISTRowChanging As TBL_PACKINGLISTRowChangeEventHandler
        
        Public Event TBL_PACKINGLISTRowChanged As TBL_PACKINGLISTRowChangeEventHandler
        
        Public Event TBL_PACKINGLISTRowDeleting As TBL_PACKINGLISTRowChangeEventHandler
        
        Public Event TBL_PACKINGLISTRowDeleted As TBL_PACKINGLISTRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_PACKINGLISTRow(ByVal row As TBL_PACKINGLISTRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_PACKINGLISTRow( _
                    ByVal IDUSER_CREATEUR As Integer,  _
                    ByVal IDUNITEPOIDS As Integer,  _
                    ByVal DATEPACKING As Date,  _
                    ByVal NBBOITE As Integer,  _
                    ByVal TOTALGROSSWEIGHT As Decimal,  _
                    ByVal DESCRIPTION As String,  _
                    ByVal NUMCONTRAT As String,  _
                    ByVal COMMENT As String,  _
                    ByVal USER_CREATEUR As String,  _
                    ByVal ID As Integer,  _
                    ByVal INCOTERMS As String,  _
                    ByVal IDCLIENT As Integer,  _
                    ByVal IDSITE As Integer,  _
                    ByVal CLIENTCODE As String,  _
                    ByVal TOTALNETWEIGHT As Decimal,  _
                    ByVal UNITEPOIDS As String,  _
                    ByVal CLIENTNAME As String,  _
                    ByVal CARDBOARD As Integer,  _
                    ByVal WOODEN As Integer,  _
                    ByVal PLASTIC As Integer,  _
                    ByVal PALLET As Integer,  _
                    ByVal NOMPRINT As String,  _
                    ByVal NUMDOC As String) As TBL_PACKINGLISTRow
            Dim rowTBL_PACKINGLISTRow As TBL_PACKINGLISTRow = CType(Me.NewRow,TBL_PACKINGLISTRow)
            Dim columnValuesArray() As Object = New Object() {IDUSER_CREATEUR, IDUNITEPOIDS, DATEPACKING, NBBOITE, TOTALGROSSWEIGHT, DESCRIPTION, NUMCONTRAT, COMMENT, USER_CREATEUR, ID, INCOTERMS, IDCLIENT, IDSITE, CLIENTCODE, TOTALNETWEIGHT, UNITEPOIDS, CLIENTNAME, CARDBOARD, WOODEN, PLASTIC, PALLET, NOMPRINT, NUMDOC}
            rowTBL_PACKINGLISTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_PACKINGLISTRow)
            Return rowTBL_PACKINGLISTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_PACKINGLISTDataTable = CType(MyBase.Clone,TBL_PACKINGLISTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_PACKINGLISTDataTable()
        End Function
        
    End Class
    
End Class
