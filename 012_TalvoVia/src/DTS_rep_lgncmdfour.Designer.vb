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
 Global.System.Xml.Serialization.XmlRootAttribute("DTS_rep_lgncmdfour"), _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")> _
Public Class DTS_rep_lgncmdfour
    Inherits Global.System.Data.DataSet

    Private tableTBL_REP_LGNCMDFOUR As TBL_REP_LGNCMDFOURDataTable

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
            If (Not (ds.Tables("TBL_REP_LGNCMDFOUR")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_REP_LGNCMDFOURDataTable(ds.Tables("TBL_REP_LGNCMDFOUR")))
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
    Public ReadOnly Property TBL_REP_LGNCMDFOUR() As TBL_REP_LGNCMDFOURDataTable
        Get
            Return Me.tableTBL_REP_LGNCMDFOUR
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
        Dim cln As DTS_rep_lgncmdfour = CType(MyBase.Clone, DTS_rep_lgncmdfour)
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
            If (Not (ds.Tables("TBL_REP_LGNCMDFOUR")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_REP_LGNCMDFOURDataTable(ds.Tables("TBL_REP_LGNCMDFOUR")))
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
        Me.tableTBL_REP_LGNCMDFOUR = CType(MyBase.Tables("TBL_REP_LGNCMDFOUR"), TBL_REP_LGNCMDFOURDataTable)
        If (initTable = True) Then
            If (Not (Me.tableTBL_REP_LGNCMDFOUR) Is Nothing) Then
                Me.tableTBL_REP_LGNCMDFOUR.InitVars()
            End If
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        Me.DataSetName = "DTS_rep_lgncmdfour"
        Me.Prefix = ""
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_REP_LGNCMDFOUR = New TBL_REP_LGNCMDFOURDataTable()
        MyBase.Tables.Add(Me.tableTBL_REP_LGNCMDFOUR)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeTBL_REP_LGNCMDFOUR() As Boolean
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
        Dim ds As DTS_rep_lgncmdfour = New DTS_rep_lgncmdfour()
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

    Public Delegate Sub TBL_REP_LGNCMDFOURRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_REP_LGNCMDFOURRowChangeEvent)

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Public Class TBL_REP_LGNCMDFOURDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Private columnID As Global.System.Data.DataColumn

        Private columnIDDOCPARENT As Global.System.Data.DataColumn

        Private columnRANG As Global.System.Data.DataColumn

        Private columnIDREP_LGNCMDCLIENT As Global.System.Data.DataColumn

        Private columnIDREF As Global.System.Data.DataColumn

        Private columnIDCOND As Global.System.Data.DataColumn

        Private columnIDDEPOTRECE As Global.System.Data.DataColumn

        Private columnIDINCOTERM As Global.System.Data.DataColumn

        Private columnQTYTOREPAIR As Global.System.Data.DataColumn

        Private columnPRIXUNIT As Global.System.Data.DataColumn

        Private columnIDDEVISE As Global.System.Data.DataColumn

        Private columnDELAIS As Global.System.Data.DataColumn

        Private columnCOMMENTAIRE As Global.System.Data.DataColumn

        Private columnColumn1 As Global.System.Data.DataColumn

        Private columnDATE As Global.System.Data.DataColumn

        Private columnpn As Global.System.Data.DataColumn

        Private columnDESCRIPTION As Global.System.Data.DataColumn

        Private columnQTYENVOYE As Global.System.Data.DataColumn

        Private columnIDREPAIRTYPE As Global.System.Data.DataColumn

        Private columnQTYRECEIVED As Global.System.Data.DataColumn

        Private columnEXCHANGERATEDATE As Global.System.Data.DataColumn

        Private columnPRIXLABOR As Global.System.Data.DataColumn

        Private columnPRIXSPARES As Global.System.Data.DataColumn

        Private columnIDEXC_LGNCMDCLIENT As Global.System.Data.DataColumn

        Private columnREASONFORREMOVAL As Global.System.Data.DataColumn

        Private columnWARRANTY_MONTH As Global.System.Data.DataColumn

        Private columnWARRANTY_HOUR As Global.System.Data.DataColumn

        Private columnWARRANTY_CYCLE As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "TBL_REP_LGNCMDFOUR"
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
        Public ReadOnly Property IDDOCPARENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDOCPARENT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property RANGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRANG
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDREP_LGNCMDCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDREP_LGNCMDCLIENT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDREFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDREF
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDCONDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCOND
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDDEPOTRECEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDEPOTRECE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDINCOTERMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDINCOTERM
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property QTYTOREPAIRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTYTOREPAIR
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property PRIXUNITColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIXUNIT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDDEVISEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDEVISE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DELAISColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDELAIS
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property COMMENTAIREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMMENTAIRE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Column1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn1
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property pnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpn
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DESCRIPTIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPTION
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property QTYENVOYEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTYENVOYE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDREPAIRTYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDREPAIRTYPE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property QTYRECEIVEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTYRECEIVED
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property EXCHANGERATEDATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEXCHANGERATEDATE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property PRIXLABORColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIXLABOR
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property PRIXSPARESColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIXSPARES
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDEXC_LGNCMDCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDEXC_LGNCMDCLIENT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property REASONFORREMOVALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREASONFORREMOVAL
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property WARRANTY_MONTHColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWARRANTY_MONTH
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property WARRANTY_HOURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWARRANTY_HOUR
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property WARRANTY_CYCLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWARRANTY_CYCLE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_REP_LGNCMDFOURRow
            Get
                Return CType(Me.Rows(index), TBL_REP_LGNCMDFOURRow)
            End Get
        End Property

        Public Event TBL_REP_LGNCMDFOURRowChanging As TBL_REP_LGNCMDFOURRowChangeEventHandler

        Public Event TBL_REP_LGNCMDFOURRowChanged As TBL_REP_LGNCMDFOURRowChangeEventHandler

        Public Event TBL_REP_LGNCMDFOURRowDeleting As TBL_REP_LGNCMDFOURRowChangeEventHandler

        Public Event TBL_REP_LGNCMDFOURRowDeleted As TBL_REP_LGNCMDFOURRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddTBL_REP_LGNCMDFOURRow(ByVal row As TBL_REP_LGNCMDFOURRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddTBL_REP_LGNCMDFOURRow( _
                    ByVal ID As Integer, _
                    ByVal IDDOCPARENT As Integer, _
                    ByVal RANG As Integer, _
                    ByVal IDREP_LGNCMDCLIENT As Integer, _
                    ByVal IDREF As Integer, _
                    ByVal IDCOND As Integer, _
                    ByVal IDDEPOTRECE As Integer, _
                    ByVal IDINCOTERM As Integer, _
                    ByVal QTYTOREPAIR As Decimal, _
                    ByVal PRIXUNIT As Decimal, _
                    ByVal IDDEVISE As Integer, _
                    ByVal DELAIS As Integer, _
                    ByVal COMMENTAIRE As String, _
                    ByVal Column1 As String, _
                    ByVal _DATE As Date, _
                    ByVal pn As String, _
                    ByVal DESCRIPTION As String, _
                    ByVal QTYENVOYE As Decimal, _
                    ByVal IDREPAIRTYPE As Integer, _
                    ByVal QTYRECEIVED As Integer, _
                    ByVal EXCHANGERATEDATE As Date, _
                    ByVal PRIXLABOR As Decimal, _
                    ByVal PRIXSPARES As Decimal, _
                    ByVal IDEXC_LGNCMDCLIENT As Integer, _
                    ByVal REASONFORREMOVAL As String, _
                    ByVal WARRANTY_MONTH As Integer, _
                    ByVal WARRANTY_HOUR As Integer, _
                    ByVal WARRANTY_CYCLE As Integer) As TBL_REP_LGNCMDFOURRow
            Dim rowTBL_REP_LGNCMDFOURRow As TBL_REP_LGNCMDFOURRow = CType(Me.NewRow, TBL_REP_LGNCMDFOURRow)
            Dim columnValuesArray() As Object = New Object() {ID, IDDOCPARENT, RANG, IDREP_LGNCMDCLIENT, IDREF, IDCOND, IDDEPOTRECE, IDINCOTERM, QTYTOREPAIR, PRIXUNIT, IDDEVISE, DELAIS, COMMENTAIRE, Column1, _DATE, pn, DESCRIPTION, QTYENVOYE, IDREPAIRTYPE, QTYRECEIVED, EXCHANGERATEDATE, PRIXLABOR, PRIXSPARES, IDEXC_LGNCMDCLIENT, REASONFORREMOVAL, WARRANTY_MONTH, WARRANTY_HOUR, WARRANTY_CYCLE}
            rowTBL_REP_LGNCMDFOURRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_REP_LGNCMDFOURRow)
            Return rowTBL_REP_LGNCMDFOURRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_REP_LGNCMDFOURDataTable = CType(MyBase.Clone, TBL_REP_LGNCMDFOURDataTable)
            cln.InitVars()

            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_REP_LGNCMDFOURDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnIDDOCPARENT = MyBase.Columns("IDDOCPARENT")
            Me.columnRANG = MyBase.Columns("RANG")
            Me.columnIDREP_LGNCMDCLIENT = MyBase.Columns("IDREP_LGNCMDCLIENT")
            Me.columnIDREF = MyBase.Columns("IDREF")
            Me.columnIDCOND = MyBase.Columns("IDCOND")
            Me.columnIDDEPOTRECE = MyBase.Columns("IDDEPOTRECE")
            Me.columnIDINCOTERM = MyBase.Columns("IDINCOTERM")
            Me.columnQTYTOREPAIR = MyBase.Columns("QTYTOREPAIR")
            Me.columnPRIXUNIT = MyBase.Columns("PRIXUNIT")
            Me.columnIDDEVISE = MyBase.Columns("IDDEVISE")
            Me.columnDELAIS = MyBase.Columns("DELAIS")
            Me.columnCOMMENTAIRE = MyBase.Columns("COMMENTAIRE")
            Me.columnColumn1 = MyBase.Columns("Column1")
            Me.columnDATE = MyBase.Columns("DATE")
            Me.columnpn = MyBase.Columns("pn")
            Me.columnDESCRIPTION = MyBase.Columns("DESCRIPTION")
            Me.columnQTYENVOYE = MyBase.Columns("QTYENVOYE")
            Me.columnIDREPAIRTYPE = MyBase.Columns("IDREPAIRTYPE")
            Me.columnQTYRECEIVED = MyBase.Columns("QTYRECEIVED")
            Me.columnEXCHANGERATEDATE = MyBase.Columns("EXCHANGERATEDATE")
            Me.columnPRIXLABOR = MyBase.Columns("PRIXLABOR")
            Me.columnPRIXSPARES = MyBase.Columns("PRIXSPARES")
            Me.columnIDEXC_LGNCMDCLIENT = MyBase.Columns("IDEXC_LGNCMDCLIENT")
            Me.columnREASONFORREMOVAL = MyBase.Columns("REASONFORREMOVAL")
            Me.columnWARRANTY_MONTH = MyBase.Columns("WARRANTY_MONTH")
            Me.columnWARRANTY_HOUR = MyBase.Columns("WARRANTY_HOUR")
            Me.columnWARRANTY_CYCLE = MyBase.Columns("WARRANTY_CYCLE")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnIDDOCPARENT = New Global.System.Data.DataColumn("IDDOCPARENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDOCPARENT)
            Me.columnRANG = New Global.System.Data.DataColumn("RANG", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRANG)
            Me.columnIDREP_LGNCMDCLIENT = New Global.System.Data.DataColumn("IDREP_LGNCMDCLIENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDREP_LGNCMDCLIENT)
            Me.columnIDREF = New Global.System.Data.DataColumn("IDREF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDREF)
            Me.columnIDCOND = New Global.System.Data.DataColumn("IDCOND", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCOND)
            Me.columnIDDEPOTRECE = New Global.System.Data.DataColumn("IDDEPOTRECE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDEPOTRECE)
            Me.columnIDINCOTERM = New Global.System.Data.DataColumn("IDINCOTERM", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDINCOTERM)
            Me.columnQTYTOREPAIR = New Global.System.Data.DataColumn("QTYTOREPAIR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTYTOREPAIR)
            Me.columnPRIXUNIT = New Global.System.Data.DataColumn("PRIXUNIT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIXUNIT)
            Me.columnIDDEVISE = New Global.System.Data.DataColumn("IDDEVISE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDEVISE)
            Me.columnDELAIS = New Global.System.Data.DataColumn("DELAIS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDELAIS)
            Me.columnCOMMENTAIRE = New Global.System.Data.DataColumn("COMMENTAIRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMMENTAIRE)
            Me.columnColumn1 = New Global.System.Data.DataColumn("Column1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn1)
            Me.columnDATE = New Global.System.Data.DataColumn("DATE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.columnDATE.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "DATEColumn")
            Me.columnDATE.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnDATE")
            Me.columnDATE.ExtendedProperties.Add("Generator_UserColumnName", "DATE")
            MyBase.Columns.Add(Me.columnDATE)
            Me.columnpn = New Global.System.Data.DataColumn("pn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpn)
            Me.columnDESCRIPTION = New Global.System.Data.DataColumn("DESCRIPTION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPTION)
            Me.columnQTYENVOYE = New Global.System.Data.DataColumn("QTYENVOYE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTYENVOYE)
            Me.columnIDREPAIRTYPE = New Global.System.Data.DataColumn("IDREPAIRTYPE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDREPAIRTYPE)
            Me.columnQTYRECEIVED = New Global.System.Data.DataColumn("QTYRECEIVED", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTYRECEIVED)
            Me.columnEXCHANGERATEDATE = New Global.System.Data.DataColumn("EXCHANGERATEDATE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEXCHANGERATEDATE)
            Me.columnPRIXLABOR = New Global.System.Data.DataColumn("PRIXLABOR", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIXLABOR)
            Me.columnPRIXSPARES = New Global.System.Data.DataColumn("PRIXSPARES", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIXSPARES)
            Me.columnIDEXC_LGNCMDCLIENT = New Global.System.Data.DataColumn("IDEXC_LGNCMDCLIENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDEXC_LGNCMDCLIENT)
            Me.columnREASONFORREMOVAL = New Global.System.Data.DataColumn("REASONFORREMOVAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREASONFORREMOVAL)
            Me.columnWARRANTY_MONTH = New Global.System.Data.DataColumn("WARRANTY_MONTH", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWARRANTY_MONTH)
            Me.columnWARRANTY_HOUR = New Global.System.Data.DataColumn("WARRANTY_HOUR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWARRANTY_HOUR)
            Me.columnWARRANTY_CYCLE = New Global.System.Data.DataColumn("WARRANTY_CYCLE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWARRANTY_CYCLE)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewTBL_REP_LGNCMDFOURRow() As TBL_REP_LGNCMDFOURRow
            Return CType(Me.NewRow, TBL_REP_LGNCMDFOURRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_REP_LGNCMDFOURRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_REP_LGNCMDFOURRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_REP_LGNCMDFOURRowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_REP_LGNCMDFOURRowChanged(Me, New TBL_REP_LGNCMDFOURRowChangeEvent(CType(e.Row, TBL_REP_LGNCMDFOURRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_REP_LGNCMDFOURRowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_REP_LGNCMDFOURRowChanging(Me, New TBL_REP_LGNCMDFOURRowChangeEvent(CType(e.Row, TBL_REP_LGNCMDFOURRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_REP_LGNCMDFOURRowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_REP_LGNCMDFOURRowDeleted(Me, New TBL_REP_LGNCMDFOURRowChangeEvent(CType(e.Row, TBL_REP_LGNCMDFOURRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_REP_LGNCMDFOURRowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_REP_LGNCMDFOURRowDeleting(Me, New TBL_REP_LGNCMDFOURRowChangeEvent(CType(e.Row, TBL_REP_LGNCMDFOURRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveTBL_REP_LGNCMDFOURRow(ByVal row As TBL_REP_LGNCMDFOURRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_rep_lgncmdfour = New DTS_rep_lgncmdfour()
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
            attribute2.FixedValue = "TBL_REP_LGNCMDFOURDataTable"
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
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class TBL_REP_LGNCMDFOURRow
        Inherits Global.System.Data.DataRow

        Private tableTBL_REP_LGNCMDFOUR As TBL_REP_LGNCMDFOURDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_REP_LGNCMDFOUR = CType(Me.Table, TBL_REP_LGNCMDFOURDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ID() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.IDColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_REP_LGNCMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_LGNCMDFOUR.IDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDDOCPARENT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.IDDOCPARENTColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDOCPARENT' dans la table 'TBL_REP_LGNCMDFOUR' est " & _
                            "DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_LGNCMDFOUR.IDDOCPARENTColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property RANG() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.RANGColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'RANG' dans la table 'TBL_REP_LGNCMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_LGNCMDFOUR.RANGColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDREP_LGNCMDCLIENT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.IDREP_LGNCMDCLIENTColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDREP_LGNCMDCLIENT' dans la table 'TBL_REP_LGNCMDFOUR' e" & _
                            "st DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_LGNCMDFOUR.IDREP_LGNCMDCLIENTColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDREF() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.IDREFColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDREF' dans la table 'TBL_REP_LGNCMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_LGNCMDFOUR.IDREFColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDCOND() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.IDCONDColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCOND' dans la table 'TBL_REP_LGNCMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_LGNCMDFOUR.IDCONDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDDEPOTRECE() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.IDDEPOTRECEColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEPOTRECE' dans la table 'TBL_REP_LGNCMDFOUR' est DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_LGNCMDFOUR.IDDEPOTRECEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDINCOTERM() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.IDINCOTERMColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDINCOTERM' dans la table 'TBL_REP_LGNCMDFOUR' est DBNul" & _
                            "l.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_LGNCMDFOUR.IDINCOTERMColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property QTYTOREPAIR() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.QTYTOREPAIRColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTYTOREPAIR' dans la table 'TBL_REP_LGNCMDFOUR' est DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableTBL_REP_LGNCMDFOUR.QTYTOREPAIRColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PRIXUNIT() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.PRIXUNITColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIXUNIT' dans la table 'TBL_REP_LGNCMDFOUR' est DBNull" & _
                            ".", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableTBL_REP_LGNCMDFOUR.PRIXUNITColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDDEVISE() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.IDDEVISEColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEVISE' dans la table 'TBL_REP_LGNCMDFOUR' est DBNull." & _
                            "", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_LGNCMDFOUR.IDDEVISEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DELAIS() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.DELAISColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DELAIS' dans la table 'TBL_REP_LGNCMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_LGNCMDFOUR.DELAISColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property COMMENTAIRE() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.COMMENTAIREColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMMENTAIRE' dans la table 'TBL_REP_LGNCMDFOUR' est DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_LGNCMDFOUR.COMMENTAIREColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Column1() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.Column1Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Column1' dans la table 'TBL_REP_LGNCMDFOUR' est DBNull." & _
                            "", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_LGNCMDFOUR.Column1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _DATE() As Date
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.DATEColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATE' dans la table 'TBL_REP_LGNCMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableTBL_REP_LGNCMDFOUR.DATEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property pn() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.pnColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'pn' dans la table 'TBL_REP_LGNCMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_LGNCMDFOUR.pnColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property DESCRIPTION() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.DESCRIPTIONColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DESCRIPTION' dans la table 'TBL_REP_LGNCMDFOUR' est DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_LGNCMDFOUR.DESCRIPTIONColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property QTYENVOYE() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.QTYENVOYEColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTYENVOYE' dans la table 'TBL_REP_LGNCMDFOUR' est DBNul" & _
                            "l.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableTBL_REP_LGNCMDFOUR.QTYENVOYEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDREPAIRTYPE() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.IDREPAIRTYPEColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDREPAIRTYPE' dans la table 'TBL_REP_LGNCMDFOUR' est DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_LGNCMDFOUR.IDREPAIRTYPEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property QTYRECEIVED() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.QTYRECEIVEDColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTYRECEIVED' dans la table 'TBL_REP_LGNCMDFOUR' est DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_LGNCMDFOUR.QTYRECEIVEDColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property EXCHANGERATEDATE() As Date
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.EXCHANGERATEDATEColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'EXCHANGERATEDATE' dans la table 'TBL_REP_LGNCMDFOUR' est " & _
                            "DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableTBL_REP_LGNCMDFOUR.EXCHANGERATEDATEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PRIXLABOR() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.PRIXLABORColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIXLABOR' dans la table 'TBL_REP_LGNCMDFOUR' est DBNul" & _
                            "l.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableTBL_REP_LGNCMDFOUR.PRIXLABORColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PRIXSPARES() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.PRIXSPARESColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIXSPARES' dans la table 'TBL_REP_LGNCMDFOUR' est DBNul" & _
                            "l.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableTBL_REP_LGNCMDFOUR.PRIXSPARESColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDEXC_LGNCMDCLIENT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.IDEXC_LGNCMDCLIENTColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDEXC_LGNCMDCLIENT' dans la table 'TBL_REP_LGNCMDFOUR' es" & _
                            "t DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_LGNCMDFOUR.IDEXC_LGNCMDCLIENTColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property REASONFORREMOVAL() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.REASONFORREMOVALColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REASONFORREMOVAL' dans la table 'TBL_REP_LGNCMDFOUR' est " & _
                            "DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_LGNCMDFOUR.REASONFORREMOVALColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property WARRANTY_MONTH() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.WARRANTY_MONTHColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'WARRANTY_MONTH' dans la table 'TBL_REP_LGNCMDFOUR' est DB" & _
                            "Null.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_LGNCMDFOUR.WARRANTY_MONTHColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property WARRANTY_HOUR() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.WARRANTY_HOURColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'WARRANTY_HOUR' dans la table 'TBL_REP_LGNCMDFOUR' est DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_LGNCMDFOUR.WARRANTY_HOURColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property WARRANTY_CYCLE() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.WARRANTY_CYCLEColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'WARRANTY_CYCLE' dans la table 'TBL_REP_LGNCMDFOUR' est DB" & _
                            "Null.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_LGNCMDFOUR.WARRANTY_CYCLEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.IDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.IDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDDOCPARENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.IDDOCPARENTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDDOCPARENTNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.IDDOCPARENTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsRANGNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.RANGColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetRANGNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.RANGColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDREP_LGNCMDCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.IDREP_LGNCMDCLIENTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDREP_LGNCMDCLIENTNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.IDREP_LGNCMDCLIENTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDREFNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.IDREFColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDREFNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.IDREFColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDCONDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.IDCONDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDCONDNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.IDCONDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDDEPOTRECENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.IDDEPOTRECEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDDEPOTRECENull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.IDDEPOTRECEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDINCOTERMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.IDINCOTERMColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDINCOTERMNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.IDINCOTERMColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsQTYTOREPAIRNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.QTYTOREPAIRColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetQTYTOREPAIRNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.QTYTOREPAIRColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsPRIXUNITNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.PRIXUNITColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetPRIXUNITNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.PRIXUNITColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDDEVISENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.IDDEVISEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDDEVISENull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.IDDEVISEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDELAISNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.DELAISColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDELAISNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.DELAISColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCOMMENTAIRENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.COMMENTAIREColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCOMMENTAIRENull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.COMMENTAIREColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsColumn1Null() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.Column1Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetColumn1Null()
            Me(Me.tableTBL_REP_LGNCMDFOUR.Column1Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is_DATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.DATEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set_DATENull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.DATEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IspnNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.pnColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetpnNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.pnColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsDESCRIPTIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.DESCRIPTIONColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetDESCRIPTIONNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.DESCRIPTIONColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsQTYENVOYENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.QTYENVOYEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetQTYENVOYENull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.QTYENVOYEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDREPAIRTYPENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.IDREPAIRTYPEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDREPAIRTYPENull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.IDREPAIRTYPEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsQTYRECEIVEDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.QTYRECEIVEDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetQTYRECEIVEDNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.QTYRECEIVEDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsEXCHANGERATEDATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.EXCHANGERATEDATEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetEXCHANGERATEDATENull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.EXCHANGERATEDATEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsPRIXLABORNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.PRIXLABORColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetPRIXLABORNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.PRIXLABORColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsPRIXSPARESNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.PRIXSPARESColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetPRIXSPARESNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.PRIXSPARESColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDEXC_LGNCMDCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.IDEXC_LGNCMDCLIENTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDEXC_LGNCMDCLIENTNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.IDEXC_LGNCMDCLIENTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsREASONFORREMOVALNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.REASONFORREMOVALColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetREASONFORREMOVALNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.REASONFORREMOVALColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsWARRANTY_MONTHNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.WARRANTY_MONTHColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetWARRANTY_MONTHNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.WARRANTY_MONTHColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsWARRANTY_HOURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.WARRANTY_HOURColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetWARRANTY_HOURNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.WARRANTY_HOURColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsWARRANTY_CYCLENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.WARRANTY_CYCLEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetWARRANTY_CYCLENull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.WARRANTY_CYCLEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class TBL_REP_LGNCMDFOURRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As TBL_REP_LGNCMDFOURRow

        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As TBL_REP_LGNCMDFOURRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As TBL_REP_LGNCMDFOURRow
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
