Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DTS_Rep_PrintRO"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class DTS_Rep_PrintRO
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_InfoFacturation As TBL_InfoFacturationDataTable
    
    Private tableTBL_InfoLivraison As TBL_InfoLivraisonDataTable
    
    Private tableTBL_REP_INFOSTRANSITAIRE As TBL_REP_INFOSTRANSITAIREDataTable
    
    Private tableTBL_REP_LGNCMDFOUR As TBL_REP_LGNCMDFOURDataTable
    
    Private tableTBL_REP_CMDFOUR As TBL_REP_CMDFOURDataTable
    
    Private tableTBL_InfoRepair As TBL_InfoRepairDataTable
    
    Private tableTBL_VREP_LGN_PRINT_RO As TBL_VREP_LGN_PRINT_RODataTable
    
    Private tableTBL_VCOORD_OUTLET_FOR_PRINT As TBL_VCOORD_OUTLET_FOR_PRINTDataTable
    
    Private tableTBL As TBLDataTable
    
    Private tableTBL_CONTACT As TBL_CONTACTDataTable
    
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
            If (Not (ds.Tables("TBL_InfoFacturation")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_InfoFacturationDataTable(ds.Tables("TBL_InfoFacturation")))
            End If
            If (Not (ds.Tables("TBL_InfoLivraison")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_InfoLivraisonDataTable(ds.Tables("TBL_InfoLivraison")))
            End If
            If (Not (ds.Tables("TBL_REP_INFOSTRANSITAIRE")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_REP_INFOSTRANSITAIREDataTable(ds.Tables("TBL_REP_INFOSTRANSITAIRE")))
            End If
            If (Not (ds.Tables("TBL_REP_LGNCMDFOUR")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_REP_LGNCMDFOURDataTable(ds.Tables("TBL_REP_LGNCMDFOUR")))
            End If
            If (Not (ds.Tables("TBL_REP_CMDFOUR")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_REP_CMDFOURDataTable(ds.Tables("TBL_REP_CMDFOUR")))
            End If
            If (Not (ds.Tables("TBL_InfoRepair")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_InfoRepairDataTable(ds.Tables("TBL_InfoRepair")))
            End If
            If (Not (ds.Tables("TBL_VREP_LGN_PRINT_RO")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VREP_LGN_PRINT_RODataTable(ds.Tables("TBL_VREP_LGN_PRINT_RO")))
            End If
            If (Not (ds.Tables("TBL_VCOORD_OUTLET_FOR_PRINT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VCOORD_OUTLET_FOR_PRINTDataTable(ds.Tables("TBL_VCOORD_OUTLET_FOR_PRINT")))
            End If
            If (Not (ds.Tables("TBL")) Is Nothing) Then
                MyBase.Tables.Add(New TBLDataTable(ds.Tables("TBL")))
            End If
            If (Not (ds.Tables("TBL_CONTACT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_CONTACTDataTable(ds.Tables("TBL_CONTACT")))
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
    Public ReadOnly Property TBL_InfoFacturation() As TBL_InfoFacturationDataTable
        Get
            Return Me.tableTBL_InfoFacturation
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
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_REP_INFOSTRANSITAIRE() As TBL_REP_INFOSTRANSITAIREDataTable
        Get
            Return Me.tableTBL_REP_INFOSTRANSITAIRE
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_REP_LGNCMDFOUR() As TBL_REP_LGNCMDFOURDataTable
        Get
            Return Me.tableTBL_REP_LGNCMDFOUR
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_REP_CMDFOUR() As TBL_REP_CMDFOURDataTable
        Get
            Return Me.tableTBL_REP_CMDFOUR
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_InfoRepair() As TBL_InfoRepairDataTable
        Get
            Return Me.tableTBL_InfoRepair
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_VREP_LGN_PRINT_RO() As TBL_VREP_LGN_PRINT_RODataTable
        Get
            Return Me.tableTBL_VREP_LGN_PRINT_RO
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
    Public ReadOnly Property TBL() As TBLDataTable
        Get
            Return Me.tableTBL
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TBL_CONTACT() As TBL_CONTACTDataTable
        Get
            Return Me.tableTBL_CONTACT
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
        Dim cln As DTS_Rep_PrintRO = CType(MyBase.Clone,DTS_Rep_PrintRO)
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
            If (Not (ds.Tables("TBL_InfoFacturation")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_InfoFacturationDataTable(ds.Tables("TBL_InfoFacturation")))
            End If
            If (Not (ds.Tables("TBL_InfoLivraison")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_InfoLivraisonDataTable(ds.Tables("TBL_InfoLivraison")))
            End If
            If (Not (ds.Tables("TBL_REP_INFOSTRANSITAIRE")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_REP_INFOSTRANSITAIREDataTable(ds.Tables("TBL_REP_INFOSTRANSITAIRE")))
            End If
            If (Not (ds.Tables("TBL_REP_LGNCMDFOUR")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_REP_LGNCMDFOURDataTable(ds.Tables("TBL_REP_LGNCMDFOUR")))
            End If
            If (Not (ds.Tables("TBL_REP_CMDFOUR")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_REP_CMDFOURDataTable(ds.Tables("TBL_REP_CMDFOUR")))
            End If
            If (Not (ds.Tables("TBL_InfoRepair")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_InfoRepairDataTable(ds.Tables("TBL_InfoRepair")))
            End If
            If (Not (ds.Tables("TBL_VREP_LGN_PRINT_RO")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VREP_LGN_PRINT_RODataTable(ds.Tables("TBL_VREP_LGN_PRINT_RO")))
            End If
            If (Not (ds.Tables("TBL_VCOORD_OUTLET_FOR_PRINT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_VCOORD_OUTLET_FOR_PRINTDataTable(ds.Tables("TBL_VCOORD_OUTLET_FOR_PRINT")))
            End If
            If (Not (ds.Tables("TBL")) Is Nothing) Then
                MyBase.Tables.Add(New TBLDataTable(ds.Tables("TBL")))
            End If
            If (Not (ds.Tables("TBL_CONTACT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_CONTACTDataTable(ds.Tables("TBL_CONTACT")))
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
        Me.tableTBL_InfoFacturation = CType(MyBase.Tables("TBL_InfoFacturation"),TBL_InfoFacturationDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_InfoFacturation) Is Nothing) Then
                Me.tableTBL_InfoFacturation.InitVars
            End If
        End If
        Me.tableTBL_InfoLivraison = CType(MyBase.Tables("TBL_InfoLivraison"),TBL_InfoLivraisonDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_InfoLivraison) Is Nothing) Then
                Me.tableTBL_InfoLivraison.InitVars
            End If
        End If
        Me.tableTBL_REP_INFOSTRANSITAIRE = CType(MyBase.Tables("TBL_REP_INFOSTRANSITAIRE"),TBL_REP_INFOSTRANSITAIREDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_REP_INFOSTRANSITAIRE) Is Nothing) Then
                Me.tableTBL_REP_INFOSTRANSITAIRE.InitVars
            End If
        End If
        Me.tableTBL_REP_LGNCMDFOUR = CType(MyBase.Tables("TBL_REP_LGNCMDFOUR"),TBL_REP_LGNCMDFOURDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_REP_LGNCMDFOUR) Is Nothing) Then
                Me.tableTBL_REP_LGNCMDFOUR.InitVars
            End If
        End If
        Me.tableTBL_REP_CMDFOUR = CType(MyBase.Tables("TBL_REP_CMDFOUR"),TBL_REP_CMDFOURDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_REP_CMDFOUR) Is Nothing) Then
                Me.tableTBL_REP_CMDFOUR.InitVars
            End If
        End If
        Me.tableTBL_InfoRepair = CType(MyBase.Tables("TBL_InfoRepair"),TBL_InfoRepairDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_InfoRepair) Is Nothing) Then
                Me.tableTBL_InfoRepair.InitVars
            End If
        End If
        Me.tableTBL_VREP_LGN_PRINT_RO = CType(MyBase.Tables("TBL_VREP_LGN_PRINT_RO"),TBL_VREP_LGN_PRINT_RODataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_VREP_LGN_PRINT_RO) Is Nothing) Then
                Me.tableTBL_VREP_LGN_PRINT_RO.InitVars
            End If
        End If
        Me.tableTBL_VCOORD_OUTLET_FOR_PRINT = CType(MyBase.Tables("TBL_VCOORD_OUTLET_FOR_PRINT"),TBL_VCOORD_OUTLET_FOR_PRINTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_VCOORD_OUTLET_FOR_PRINT) Is Nothing) Then
                Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.InitVars
            End If
        End If
        Me.tableTBL = CType(MyBase.Tables("TBL"),TBLDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL) Is Nothing) Then
                Me.tableTBL.InitVars
            End If
        End If
        Me.tableTBL_CONTACT = CType(MyBase.Tables("TBL_CONTACT"),TBL_CONTACTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_CONTACT) Is Nothing) Then
                Me.tableTBL_CONTACT.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DTS_Rep_PrintRO"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/DTS_Rep_PrintRO.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_InfoFacturation = New TBL_InfoFacturationDataTable()
        MyBase.Tables.Add(Me.tableTBL_InfoFacturation)
        Me.tableTBL_InfoLivraison = New TBL_InfoLivraisonDataTable()
        MyBase.Tables.Add(Me.tableTBL_InfoLivraison)
        Me.tableTBL_REP_INFOSTRANSITAIRE = New TBL_REP_INFOSTRANSITAIREDataTable()
        MyBase.Tables.Add(Me.tableTBL_REP_INFOSTRANSITAIRE)
        Me.tableTBL_REP_LGNCMDFOUR = New TBL_REP_LGNCMDFOURDataTable()
        MyBase.Tables.Add(Me.tableTBL_REP_LGNCMDFOUR)
        Me.tableTBL_REP_CMDFOUR = New TBL_REP_CMDFOURDataTable()
        MyBase.Tables.Add(Me.tableTBL_REP_CMDFOUR)
        Me.tableTBL_InfoRepair = New TBL_InfoRepairDataTable()
        MyBase.Tables.Add(Me.tableTBL_InfoRepair)
        Me.tableTBL_VREP_LGN_PRINT_RO = New TBL_VREP_LGN_PRINT_RODataTable()
        MyBase.Tables.Add(Me.tableTBL_VREP_LGN_PRINT_RO)
        Me.tableTBL_VCOORD_OUTLET_FOR_PRINT = New TBL_VCOORD_OUTLET_FOR_PRINTDataTable()
        MyBase.Tables.Add(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT)
        Me.tableTBL = New TBLDataTable()
        MyBase.Tables.Add(Me.tableTBL)
        Me.tableTBL_CONTACT = New TBL_CONTACTDataTable()
        MyBase.Tables.Add(Me.tableTBL_CONTACT)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_InfoFacturation() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_InfoLivraison() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_REP_INFOSTRANSITAIRE() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_REP_LGNCMDFOUR() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_REP_CMDFOUR() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_InfoRepair() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_VREP_LGN_PRINT_RO() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_VCOORD_OUTLET_FOR_PRINT() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_CONTACT() As Boolean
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
        Dim ds As DTS_Rep_PrintRO = New DTS_Rep_PrintRO()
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
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TBL_InfoFacturationDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_InfoFacturationRow)
        
        Private columnIDTable As Global.System.Data.DataColumn
        
        Private columnNOMSITE As Global.System.Data.DataColumn
        
        Private columnADRESSE1 As Global.System.Data.DataColumn
        
        Private columnADRESSE2 As Global.System.Data.DataColumn
        
        Private columnADRESSE3 As Global.System.Data.DataColumn
        
        Private columnZC As Global.System.Data.DataColumn
        
        Private columnVILLE As Global.System.Data.DataColumn
        
        Private columnETAT As Global.System.Data.DataColumn
        
        Private columnIDPAYS As Global.System.Data.DataColumn
        
        Private columnTEL As Global.System.Data.DataColumn
        
        Private columnFAX As Global.System.Data.DataColumn
        
        Private columnMAIL As Global.System.Data.DataColumn
        
        Private columnpays As Global.System.Data.DataColumn
        
        Private columnID As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_InfoFacturation"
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
        
        Public Event TBL_InfoFacturationRowChanging As TBL_InfoFacturationRowChangeEventHandler
        
        Public Event TBL_InfoFacturationRowChanged As TBL_InfoFacturationRowChangeEventHandler
        
        Public Event TBL_InfoFacturationRowDeleting As TBL_InfoFacturationRowChangeEventHandler
        
        Public Event TBL_InfoFacturationRowDeleted As TBL_InfoFacturationRowChangeEventHandler
        
    End Class
    
End Class
