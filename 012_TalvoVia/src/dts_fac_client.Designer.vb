Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
 Global.System.ComponentModel.ToolboxItem(True), _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"), _
 Global.System.Xml.Serialization.XmlRootAttribute("dts_fac_client"), _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")> _
Public Class dts_fac_client
    Inherits Global.System.Data.DataSet

    Private tableTBL_FAC_CLIENT As TBL_FAC_CLIENTDataTable

    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("TBL_FAC_CLIENT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_FAC_CLIENTDataTable(ds.Tables("TBL_FAC_CLIENT")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property TBL_FAC_CLIENT() As TBL_FAC_CLIENTDataTable
        Get
            Return Me.tableTBL_FAC_CLIENT
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.BrowsableAttribute(True), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As Global.System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dts_fac_client = CType(MyBase.Clone, dts_fac_client)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("TBL_FAC_CLIENT")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_FAC_CLIENTDataTable(ds.Tables("TBL_FAC_CLIENT")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableTBL_FAC_CLIENT = CType(MyBase.Tables("TBL_FAC_CLIENT"), TBL_FAC_CLIENTDataTable)
        If initTable = True Then
            If (Not (Me.tableTBL_FAC_CLIENT) Is Nothing) Then
                Me.tableTBL_FAC_CLIENT.InitVars()
            End If
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        Me.DataSetName = "dts_fac_client"
        Me.Prefix = ""
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_FAC_CLIENT = New TBL_FAC_CLIENTDataTable()
        MyBase.Tables.Add(Me.tableTBL_FAC_CLIENT)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeTBL_FAC_CLIENT() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dts_fac_client = New dts_fac_client()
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
                    schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function

    Public Delegate Sub TBL_FAC_CLIENTRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_FAC_CLIENTRowChangeEvent)

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Public Class TBL_FAC_CLIENTDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_FAC_CLIENTRow)

        Private columnID As Global.System.Data.DataColumn

        Private columnIDNUMDOC As Global.System.Data.DataColumn

        Private columnIDSITE As Global.System.Data.DataColumn

        Private columnIDDEVISE As Global.System.Data.DataColumn

        Private columnTVA As Global.System.Data.DataColumn

        Private columnIDTIERS_CUSTOMER As Global.System.Data.DataColumn

        Private columnIDSTATUT As Global.System.Data.DataColumn

        Private columnIDUSER_STATUT As Global.System.Data.DataColumn

        Private columnIDUSER_DOC As Global.System.Data.DataColumn

        Private columnIDMODEPAIEMENT As Global.System.Data.DataColumn

        Private columnIDDELAISPAIEMENT As Global.System.Data.DataColumn

        Private columnIDBANETTE As Global.System.Data.DataColumn

        Private columnIDFACTUREPARENT As Global.System.Data.DataColumn

        Private columnIDTYPEDOC As Global.System.Data.DataColumn

        Private columnISCREDITNOTE As Global.System.Data.DataColumn

        Private columnNUMDOC As Global.System.Data.DataColumn

        Private columnDATEDEBUTECH As Global.System.Data.DataColumn

        Private columnDATEECH As Global.System.Data.DataColumn

        Private columnDATECAPTURED As Global.System.Data.DataColumn

        Private columnNRTVA As Global.System.Data.DataColumn

        Private columnCOMMENT As Global.System.Data.DataColumn

        Private columnREFCUSTOMER As Global.System.Data.DataColumn

        Private columnISDISTRIBUTOR As Global.System.Data.DataColumn

        Private columnCOEFFINVOICE As Global.System.Data.DataColumn

        Private columnOPTIONCALCULINVOICE As Global.System.Data.DataColumn

        Private columnEXCHANGERATEDATEOPTION As Global.System.Data.DataColumn

        Private columnTOTALHT As Global.System.Data.DataColumn

        Private columnTOTALTTC As Global.System.Data.DataColumn

        Private columnISTOTALIMPOSE As Global.System.Data.DataColumn

        Private columnUSER_STATUT As Global.System.Data.DataColumn

        Private columnUSER_DOC As Global.System.Data.DataColumn

        Private columnBANETTE As Global.System.Data.DataColumn

        Private columnIDTYPEFACTURE As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "TBL_FAC_CLIENT"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDNUMDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDNUMDOC
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDSITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDSITE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDDEVISEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDEVISE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property TVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTVA
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDTIERS_CUSTOMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDTIERS_CUSTOMER
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDSTATUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDSTATUT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDUSER_STATUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDUSER_STATUT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDUSER_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDUSER_DOC
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDMODEPAIEMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDMODEPAIEMENT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDDELAISPAIEMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDELAISPAIEMENT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDBANETTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDBANETTE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDFACTUREPARENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDFACTUREPARENT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDTYPEDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDTYPEDOC
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ISCREDITNOTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnISCREDITNOTE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property NUMDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMDOC
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DATEDEBUTECHColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATEDEBUTECH
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DATEECHColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATEECH
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DATECAPTUREDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATECAPTURED
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property NRTVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNRTVA
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property COMMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMMENT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property REFCUSTOMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREFCUSTOMER
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ISDISTRIBUTORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnISDISTRIBUTOR
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property COEFFINVOICEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOEFFINVOICE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property OPTIONCALCULINVOICEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOPTIONCALCULINVOICE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property EXCHANGERATEDATEOPTIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEXCHANGERATEDATEOPTION
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property TOTALHTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALHT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property TOTALTTCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALTTC
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ISTOTALIMPOSEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnISTOTALIMPOSE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property USER_STATUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSER_STATUT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property USER_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSER_DOC
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property BANETTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBANETTE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDTYPEFACTUREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDTYPEFACTURE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Default Public ReadOnly Property Item(ByVal index As Integer) As TBL_FAC_CLIENTRow
            Get
                Return CType(Me.Rows(index), TBL_FAC_CLIENTRow)
            End Get
        End Property

        Public Event TBL_FAC_CLIENTRowChanging As TBL_FAC_CLIENTRowChangeEventHandler

        Public Event TBL_FAC_CLIENTRowChanged As TBL_FAC_CLIENTRowChangeEventHandler

        Public Event TBL_FAC_CLIENTRowDeleting As TBL_FAC_CLIENTRowChangeEventHandler

        Public Event TBL_FAC_CLIENTRowDeleted As TBL_FAC_CLIENTRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddTBL_FAC_CLIENTRow(ByVal row As TBL_FAC_CLIENTRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddTBL_FAC_CLIENTRow(ByVal ID As Integer, ByVal IDNUMDOC As Integer, ByVal IDSITE As Integer, ByVal IDDEVISE As Integer, ByVal TVA As String, ByVal IDTIERS_CUSTOMER As Integer, ByVal IDSTATUT As Integer, ByVal IDUSER_STATUT As Integer, ByVal IDUSER_DOC As String, ByVal IDMODEPAIEMENT As Integer, ByVal IDDELAISPAIEMENT As Integer, ByVal IDBANETTE As Integer, ByVal IDFACTUREPARENT As Integer, ByVal IDTYPEDOC As Integer, ByVal ISCREDITNOTE As Boolean, ByVal NUMDOC As String, ByVal DATEDEBUTECH As Date, ByVal DATEECH As Date, ByVal DATECAPTURED As Date, ByVal NRTVA As String, ByVal COMMENT As String, ByVal REFCUSTOMER As String, ByVal ISDISTRIBUTOR As Boolean, ByVal COEFFINVOICE As Decimal, ByVal OPTIONCALCULINVOICE As Integer, ByVal EXCHANGERATEDATEOPTION As Integer, ByVal TOTALHT As Decimal, ByVal TOTALTTC As Decimal, ByVal ISTOTALIMPOSE As Boolean, ByVal USER_STATUT As String, ByVal USER_DOC As String, ByVal BANETTE As String, ByVal IDTYPEFACTURE As Integer) As TBL_FAC_CLIENTRow
            Dim rowTBL_FAC_CLIENTRow As TBL_FAC_CLIENTRow = CType(Me.NewRow, TBL_FAC_CLIENTRow)
            Dim columnValuesArray() As Object = New Object() {ID, IDNUMDOC, IDSITE, IDDEVISE, TVA, IDTIERS_CUSTOMER, IDSTATUT, IDUSER_STATUT, IDUSER_DOC, IDMODEPAIEMENT, IDDELAISPAIEMENT, IDBANETTE, IDFACTUREPARENT, IDTYPEDOC, ISCREDITNOTE, NUMDOC, DATEDEBUTECH, DATEECH, DATECAPTURED, NRTVA, COMMENT, REFCUSTOMER, ISDISTRIBUTOR, COEFFINVOICE, OPTIONCALCULINVOICE, EXCHANGERATEDATEOPTION, TOTALHT, TOTALTTC, ISTOTALIMPOSE, USER_STATUT, USER_DOC, BANETTE, IDTYPEFACTURE}
            rowTBL_FAC_CLIENTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_FAC_CLIENTRow)
            Return rowTBL_FAC_CLIENTRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_FAC_CLIENTDataTable = CType(MyBase.Clone, TBL_FAC_CLIENTDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_FAC_CLIENTDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnIDNUMDOC = MyBase.Columns("IDNUMDOC")
            Me.columnIDSITE = MyBase.Columns("IDSITE")
            Me.columnIDDEVISE = MyBase.Columns("IDDEVISE")
            Me.columnTVA = MyBase.Columns("TVA")
            Me.columnIDTIERS_CUSTOMER = MyBase.Columns("IDTIERS_CUSTOMER")
            Me.columnIDSTATUT = MyBase.Columns("IDSTATUT")
            Me.columnIDUSER_STATUT = MyBase.Columns("IDUSER_STATUT")
            Me.columnIDUSER_DOC = MyBase.Columns("IDUSER_DOC")
            Me.columnIDMODEPAIEMENT = MyBase.Columns("IDMODEPAIEMENT")
            Me.columnIDDELAISPAIEMENT = MyBase.Columns("IDDELAISPAIEMENT")
            Me.columnIDBANETTE = MyBase.Columns("IDBANETTE")
            Me.columnIDFACTUREPARENT = MyBase.Columns("IDFACTUREPARENT")
            Me.columnIDTYPEDOC = MyBase.Columns("IDTYPEDOC")
            Me.columnISCREDITNOTE = MyBase.Columns("ISCREDITNOTE")
            Me.columnNUMDOC = MyBase.Columns("NUMDOC")
            Me.columnDATEDEBUTECH = MyBase.Columns("DATEDEBUTECH")
            Me.columnDATEECH = MyBase.Columns("DATEECH")
            Me.columnDATECAPTURED = MyBase.Columns("DATECAPTURED")
            Me.columnNRTVA = MyBase.Columns("NRTVA")
            Me.columnCOMMENT = MyBase.Columns("COMMENT")
            Me.columnREFCUSTOMER = MyBase.Columns("REFCUSTOMER")
            Me.columnISDISTRIBUTOR = MyBase.Columns("ISDISTRIBUTOR")
            Me.columnCOEFFINVOICE = MyBase.Columns("COEFFINVOICE")
            Me.columnOPTIONCALCULINVOICE = MyBase.Columns("OPTIONCALCULINVOICE")
            Me.columnEXCHANGERATEDATEOPTION = MyBase.Columns("EXCHANGERATEDATEOPTION")
            Me.columnTOTALHT = MyBase.Columns("TOTALHT")
            Me.columnTOTALTTC = MyBase.Columns("TOTALTTC")
            Me.columnISTOTALIMPOSE = MyBase.Columns("ISTOTALIMPOSE")
            Me.columnUSER_STATUT = MyBase.Columns("USER_STATUT")
            Me.columnUSER_DOC = MyBase.Columns("USER_DOC")
            Me.columnBANETTE = MyBase.Columns("BANETTE")
            Me.columnIDTYPEFACTURE = MyBase.Columns("IDTYPEFACTURE")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnIDNUMDOC = New Global.System.Data.DataColumn("IDNUMDOC", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDNUMDOC)
            Me.columnIDSITE = New Global.System.Data.DataColumn("IDSITE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDSITE)
            Me.columnIDDEVISE = New Global.System.Data.DataColumn("IDDEVISE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDEVISE)
            Me.columnTVA = New Global.System.Data.DataColumn("TVA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTVA)
            Me.columnIDTIERS_CUSTOMER = New Global.System.Data.DataColumn("IDTIERS_CUSTOMER", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDTIERS_CUSTOMER)
            Me.columnIDSTATUT = New Global.System.Data.DataColumn("IDSTATUT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDSTATUT)
            Me.columnIDUSER_STATUT = New Global.System.Data.DataColumn("IDUSER_STATUT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDUSER_STATUT)
            Me.columnIDUSER_DOC = New Global.System.Data.DataColumn("IDUSER_DOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDUSER_DOC)
            Me.columnIDMODEPAIEMENT = New Global.System.Data.DataColumn("IDMODEPAIEMENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDMODEPAIEMENT)
            Me.columnIDDELAISPAIEMENT = New Global.System.Data.DataColumn("IDDELAISPAIEMENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDELAISPAIEMENT)
            Me.columnIDBANETTE = New Global.System.Data.DataColumn("IDBANETTE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDBANETTE)
            Me.columnIDFACTUREPARENT = New Global.System.Data.DataColumn("IDFACTUREPARENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDFACTUREPARENT)
            Me.columnIDTYPEDOC = New Global.System.Data.DataColumn("IDTYPEDOC", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDTYPEDOC)
            Me.columnISCREDITNOTE = New Global.System.Data.DataColumn("ISCREDITNOTE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnISCREDITNOTE)
            Me.columnNUMDOC = New Global.System.Data.DataColumn("NUMDOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMDOC)
            Me.columnDATEDEBUTECH = New Global.System.Data.DataColumn("DATEDEBUTECH", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATEDEBUTECH)
            Me.columnDATEECH = New Global.System.Data.DataColumn("DATEECH", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATEECH)
            Me.columnDATECAPTURED = New Global.System.Data.DataColumn("DATECAPTURED", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATECAPTURED)
            Me.columnNRTVA = New Global.System.Data.DataColumn("NRTVA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNRTVA)
            Me.columnCOMMENT = New Global.System.Data.DataColumn("COMMENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMMENT)
            Me.columnREFCUSTOMER = New Global.System.Data.DataColumn("REFCUSTOMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREFCUSTOMER)
            Me.columnISDISTRIBUTOR = New Global.System.Data.DataColumn("ISDISTRIBUTOR", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnISDISTRIBUTOR)
            Me.columnCOEFFINVOICE = New Global.System.Data.DataColumn("COEFFINVOICE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOEFFINVOICE)
            Me.columnOPTIONCALCULINVOICE = New Global.System.Data.DataColumn("OPTIONCALCULINVOICE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOPTIONCALCULINVOICE)
            Me.columnEXCHANGERATEDATEOPTION = New Global.System.Data.DataColumn("EXCHANGERATEDATEOPTION", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEXCHANGERATEDATEOPTION)
            Me.columnTOTALHT = New Global.System.Data.DataColumn("TOTALHT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALHT)
            Me.columnTOTALTTC = New Global.System.Data.DataColumn("TOTALTTC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALTTC)
            Me.columnISTOTALIMPOSE = New Global.System.Data.DataColumn("ISTOTALIMPOSE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnISTOTALIMPOSE)
            Me.columnUSER_STATUT = New Global.System.Data.DataColumn("USER_STATUT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSER_STATUT)
            Me.columnUSER_DOC = New Global.System.Data.DataColumn("USER_DOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSER_DOC)
            Me.columnBANETTE = New Global.System.Data.DataColumn("BANETTE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBANETTE)
            Me.columnIDTYPEFACTURE = New Global.System.Data.DataColumn("IDTYPEFACTURE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDTYPEFACTURE)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewTBL_FAC_CLIENTRow() As TBL_FAC_CLIENTRow
            Return CType(Me.NewRow, TBL_FAC_CLIENTRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_FAC_CLIENTRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_FAC_CLIENTRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TBL_FAC_CLIENTRowChanged(Me, New TBL_FAC_CLIENTRowChangeEvent(CType(e.Row, TBL_FAC_CLIENTRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TBL_FAC_CLIENTRowChanging(Me, New TBL_FAC_CLIENTRowChangeEvent(CType(e.Row, TBL_FAC_CLIENTRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TBL_FAC_CLIENTRowDeleted(Me, New TBL_FAC_CLIENTRowChangeEvent(CType(e.Row, TBL_FAC_CLIENTRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TBL_FAC_CLIENTRowDeleting(Me, New TBL_FAC_CLIENTRowChangeEvent(CType(e.Row, TBL_FAC_CLIENTRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveTBL_FAC_CLIENTRow(ByVal row As TBL_FAC_CLIENTRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dts_fac_client = New dts_fac_client()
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
            attribute2.FixedValue = "TBL_FAC_CLIENTDataTable"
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
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function

        Public Event SiteChangedEvent()

        Public Event CustomerChangedEvent()

        Private Sub TBL_FAC_CLIENTDataTable_ColumnChanging(ByVal sender As Object, ByVal e As Global.System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanged
            If e.Column.ColumnName = Me.IDSITEColumn.ColumnName Then
                RaiseEvent SiteChangedEvent()
            ElseIf e.Column.ColumnName = Me.IDTIERS_CUSTOMERColumn.ColumnName Then
                RaiseEvent CustomerChangedEvent()
            End If
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class TBL_FAC_CLIENTRow
        Inherits Global.System.Data.DataRow

        Private tableTBL_FAC_CLIENT As TBL_FAC_CLIENTDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_FAC_CLIENT = CType(Me.Table, TBL_FAC_CLIENTDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.IDColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_FAC_CLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_FAC_CLIENT.IDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDNUMDOC() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.IDNUMDOCColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDNUMDOC' dans la table 'TBL_FAC_CLIENT' est DBNul" & _
                            "l.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_FAC_CLIENT.IDNUMDOCColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDSITE() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.IDSITEColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSITE' dans la table 'TBL_FAC_CLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_FAC_CLIENT.IDSITEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDDEVISE() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.IDDEVISEColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEVISE' dans la table 'TBL_FAC_CLIENT' est DBNul" & _
                            "l.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_FAC_CLIENT.IDDEVISEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property TVA() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.TVAColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TVA' dans la table 'TBL_FAC_CLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_FAC_CLIENT.TVAColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDTIERS_CUSTOMER() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.IDTIERS_CUSTOMERColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDTIERS_CUSTOMER' dans la table 'TBL_FAC_CLIENT' e" & _
                            "st DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_FAC_CLIENT.IDTIERS_CUSTOMERColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDSTATUT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.IDSTATUTColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSTATUT' dans la table 'TBL_FAC_CLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_FAC_CLIENT.IDSTATUTColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDUSER_STATUT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.IDUSER_STATUTColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDUSER_STATUT' dans la table 'TBL_FAC_CLIENT' est D" & _
                            "BNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_FAC_CLIENT.IDUSER_STATUTColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDUSER_DOC() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.IDUSER_DOCColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDUSER_DOC' dans la table 'TBL_FAC_CLIENT' est DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_FAC_CLIENT.IDUSER_DOCColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDMODEPAIEMENT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.IDMODEPAIEMENTColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDMODEPAIEMENT' dans la table 'TBL_FAC_CLIENT' est D" & _
                            "BNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_FAC_CLIENT.IDMODEPAIEMENTColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDDELAISPAIEMENT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.IDDELAISPAIEMENTColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDELAISPAIEMENT' dans la table 'TBL_FAC_CLIENT' es" & _
                            "t DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_FAC_CLIENT.IDDELAISPAIEMENTColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDBANETTE() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.IDBANETTEColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDBANETTE' dans la table 'TBL_FAC_CLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_FAC_CLIENT.IDBANETTEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDFACTUREPARENT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.IDFACTUREPARENTColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDFACTUREPARENT' dans la table 'TBL_FAC_CLIENT' est " & _
                            "DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_FAC_CLIENT.IDFACTUREPARENTColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDTYPEDOC() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.IDTYPEDOCColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDTYPEDOC' dans la table 'TBL_FAC_CLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_FAC_CLIENT.IDTYPEDOCColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ISCREDITNOTE() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.ISCREDITNOTEColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ISCREDITNOTE' dans la table 'TBL_FAC_CLIENT' est DB" & _
                            "Null.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableTBL_FAC_CLIENT.ISCREDITNOTEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NUMDOC() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.NUMDOCColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NUMDOC' dans la table 'TBL_FAC_CLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_FAC_CLIENT.NUMDOCColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DATEDEBUTECH() As Date
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.DATEDEBUTECHColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATEDEBUTECH' dans la table 'TBL_FAC_CLIENT' est DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableTBL_FAC_CLIENT.DATEDEBUTECHColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DATEECH() As Date
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.DATEECHColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATEECH' dans la table 'TBL_FAC_CLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableTBL_FAC_CLIENT.DATEECHColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DATECAPTURED() As Date
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.DATECAPTUREDColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATECAPTURED' dans la table 'TBL_FAC_CLIENT' est DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableTBL_FAC_CLIENT.DATECAPTUREDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NRTVA() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.NRTVAColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NRTVA' dans la table 'TBL_FAC_CLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_FAC_CLIENT.NRTVAColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property COMMENT() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.COMMENTColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMMENT' dans la table 'TBL_FAC_CLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_FAC_CLIENT.COMMENTColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property REFCUSTOMER() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.REFCUSTOMERColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REFCUSTOMER' dans la table 'TBL_FAC_CLIENT' est DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_FAC_CLIENT.REFCUSTOMERColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ISDISTRIBUTOR() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.ISDISTRIBUTORColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ISDISTRIBUTOR' dans la table 'TBL_FAC_CLIENT' est DB" & _
                            "Null.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableTBL_FAC_CLIENT.ISDISTRIBUTORColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property COEFFINVOICE() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.COEFFINVOICEColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COEFFINVOICE' dans la table 'TBL_FAC_CLIENT' est DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableTBL_FAC_CLIENT.COEFFINVOICEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property OPTIONCALCULINVOICE() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.OPTIONCALCULINVOICEColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'OPTIONCALCULINVOICE' dans la table 'TBL_FAC_CLIENT' " & _
                            "est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_FAC_CLIENT.OPTIONCALCULINVOICEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property EXCHANGERATEDATEOPTION() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.EXCHANGERATEDATEOPTIONColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'EXCHANGERATEDATEOPTION' dans la table 'TBL_FAC_CLIEN" & _
                            "T' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_FAC_CLIENT.EXCHANGERATEDATEOPTIONColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property TOTALHT() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.TOTALHTColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TOTALHT' dans la table 'TBL_FAC_CLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableTBL_FAC_CLIENT.TOTALHTColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property TOTALTTC() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.TOTALTTCColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TOTALTTC' dans la table 'TBL_FAC_CLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableTBL_FAC_CLIENT.TOTALTTCColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ISTOTALIMPOSE() As Boolean
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.ISTOTALIMPOSEColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ISTOTALIMPOSE' dans la table 'TBL_FAC_CLIENT' est DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableTBL_FAC_CLIENT.ISTOTALIMPOSEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property USER_STATUT() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.USER_STATUTColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'USER_STATUT' dans la table 'TBL_FAC_CLIENT' est DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_FAC_CLIENT.USER_STATUTColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property USER_DOC() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.USER_DOCColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'USER_DOC' dans la table 'TBL_FAC_CLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_FAC_CLIENT.USER_DOCColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property BANETTE() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.BANETTEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'BANETTE' dans la table 'TBL_FAC_CLIENT' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_FAC_CLIENT.BANETTEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDTYPEFACTURE() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_FAC_CLIENT.IDTYPEFACTUREColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDTYPEFACTURE' dans la table 'TBL_FAC_CLIENT' est D" & _
                            "BNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_FAC_CLIENT.IDTYPEFACTUREColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.IDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDNull()
            Me(Me.tableTBL_FAC_CLIENT.IDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.IDNUMDOCColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDNUMDOCNull()
            Me(Me.tableTBL_FAC_CLIENT.IDNUMDOCColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDSITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.IDSITEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDSITENull()
            Me(Me.tableTBL_FAC_CLIENT.IDSITEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDDEVISENull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.IDDEVISEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDDEVISENull()
            Me(Me.tableTBL_FAC_CLIENT.IDDEVISEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTVANull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.TVAColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTVANull()
            Me(Me.tableTBL_FAC_CLIENT.TVAColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDTIERS_CUSTOMERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.IDTIERS_CUSTOMERColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDTIERS_CUSTOMERNull()
            Me(Me.tableTBL_FAC_CLIENT.IDTIERS_CUSTOMERColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDSTATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.IDSTATUTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDSTATUTNull()
            Me(Me.tableTBL_FAC_CLIENT.IDSTATUTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDUSER_STATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.IDUSER_STATUTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDUSER_STATUTNull()
            Me(Me.tableTBL_FAC_CLIENT.IDUSER_STATUTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDUSER_DOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.IDUSER_DOCColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDUSER_DOCNull()
            Me(Me.tableTBL_FAC_CLIENT.IDUSER_DOCColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDMODEPAIEMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.IDMODEPAIEMENTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDMODEPAIEMENTNull()
            Me(Me.tableTBL_FAC_CLIENT.IDMODEPAIEMENTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDDELAISPAIEMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.IDDELAISPAIEMENTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDDELAISPAIEMENTNull()
            Me(Me.tableTBL_FAC_CLIENT.IDDELAISPAIEMENTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDBANETTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.IDBANETTEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDBANETTENull()
            Me(Me.tableTBL_FAC_CLIENT.IDBANETTEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDFACTUREPARENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.IDFACTUREPARENTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDFACTUREPARENTNull()
            Me(Me.tableTBL_FAC_CLIENT.IDFACTUREPARENTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDTYPEDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.IDTYPEDOCColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDTYPEDOCNull()
            Me(Me.tableTBL_FAC_CLIENT.IDTYPEDOCColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsISCREDITNOTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.ISCREDITNOTEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetISCREDITNOTENull()
            Me(Me.tableTBL_FAC_CLIENT.ISCREDITNOTEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.NUMDOCColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetNUMDOCNull()
            Me(Me.tableTBL_FAC_CLIENT.NUMDOCColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDATEDEBUTECHNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.DATEDEBUTECHColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDATEDEBUTECHNull()
            Me(Me.tableTBL_FAC_CLIENT.DATEDEBUTECHColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDATEECHNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.DATEECHColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDATEECHNull()
            Me(Me.tableTBL_FAC_CLIENT.DATEECHColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDATECAPTUREDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.DATECAPTUREDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDATECAPTUREDNull()
            Me(Me.tableTBL_FAC_CLIENT.DATECAPTUREDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsNRTVANull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.NRTVAColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetNRTVANull()
            Me(Me.tableTBL_FAC_CLIENT.NRTVAColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCOMMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.COMMENTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCOMMENTNull()
            Me(Me.tableTBL_FAC_CLIENT.COMMENTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsREFCUSTOMERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.REFCUSTOMERColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetREFCUSTOMERNull()
            Me(Me.tableTBL_FAC_CLIENT.REFCUSTOMERColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsISDISTRIBUTORNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.ISDISTRIBUTORColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetISDISTRIBUTORNull()
            Me(Me.tableTBL_FAC_CLIENT.ISDISTRIBUTORColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCOEFFINVOICENull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.COEFFINVOICEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCOEFFINVOICENull()
            Me(Me.tableTBL_FAC_CLIENT.COEFFINVOICEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsOPTIONCALCULINVOICENull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.OPTIONCALCULINVOICEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetOPTIONCALCULINVOICENull()
            Me(Me.tableTBL_FAC_CLIENT.OPTIONCALCULINVOICEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsEXCHANGERATEDATEOPTIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.EXCHANGERATEDATEOPTIONColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetEXCHANGERATEDATEOPTIONNull()
            Me(Me.tableTBL_FAC_CLIENT.EXCHANGERATEDATEOPTIONColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTOTALHTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.TOTALHTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTOTALHTNull()
            Me(Me.tableTBL_FAC_CLIENT.TOTALHTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTOTALTTCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.TOTALTTCColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTOTALTTCNull()
            Me(Me.tableTBL_FAC_CLIENT.TOTALTTCColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsISTOTALIMPOSENull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.ISTOTALIMPOSEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetISTOTALIMPOSENull()
            Me(Me.tableTBL_FAC_CLIENT.ISTOTALIMPOSEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsUSER_STATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.USER_STATUTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetUSER_STATUTNull()
            Me(Me.tableTBL_FAC_CLIENT.USER_STATUTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsUSER_DOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.USER_DOCColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetUSER_DOCNull()
            Me(Me.tableTBL_FAC_CLIENT.USER_DOCColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsBANETTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.BANETTEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetBANETTENull()
            Me(Me.tableTBL_FAC_CLIENT.BANETTEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDTYPEFACTURENull() As Boolean
            Return Me.IsNull(Me.tableTBL_FAC_CLIENT.IDTYPEFACTUREColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDTYPEFACTURENull()
            Me(Me.tableTBL_FAC_CLIENT.IDTYPEFACTUREColumn) = Global.System.Convert.DBNull
        End Sub

        Function Valid(ByVal idStatus As Integer) As Object

            Me.SetColumnError(Me.tableTBL_FAC_CLIENT.REFCUSTOMERColumn.ColumnName, "this field is compulsory")
            Me.SetColumnError(Me.tableTBL_FAC_CLIENT.IDDEVISEColumn.ColumnName, "this field is compulsory")
            Me.SetColumnError(Me.tableTBL_FAC_CLIENT.TVAColumn.ColumnName, "this field is compulsory")
            Me.SetColumnError(Me.tableTBL_FAC_CLIENT.DATECAPTUREDColumn.ColumnName, "this field is compulsory")

            Valid = False

        End Function

    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class TBL_FAC_CLIENTRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As TBL_FAC_CLIENTRow

        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As TBL_FAC_CLIENTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As TBL_FAC_CLIENTRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
