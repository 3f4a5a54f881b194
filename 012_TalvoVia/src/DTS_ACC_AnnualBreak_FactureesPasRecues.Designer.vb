<System.Serializable(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 System.ComponentModel.ToolboxItem(True),  _
 System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 System.Xml.Serialization.XmlRootAttribute("DTS_ACC_AnnualBreak_FactureesPasRecues"),  _
 System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class DTS_ACC_AnnualBreak_FactureesPasRecues
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES As TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESDataTable
    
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
            If (Not (ds.Tables("TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESDataTable(ds.Tables("TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES")))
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
    Public ReadOnly Property TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES() As TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESDataTable
        Get
            Return Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES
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
        Dim cln As DTS_ACC_AnnualBreak_FactureesPasRecues = CType(MyBase.Clone,DTS_ACC_AnnualBreak_FactureesPasRecues)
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
            If (Not (ds.Tables("TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESDataTable(ds.Tables("TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES")))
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
        Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES = CType(MyBase.Tables("TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES"),TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES) Is Nothing) Then
                Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DTS_ACC_AnnualBreak_FactureesPasRecues"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES = New TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESDataTable()
        MyBase.Tables.Add(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES() As Boolean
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
        Dim ds As DTS_ACC_AnnualBreak_FactureesPasRecues = New DTS_ACC_AnnualBreak_FactureesPasRecues()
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
    
    Public Delegate Sub TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSITE As Global.System.Data.DataColumn
        
        Private columnDEPOT As Global.System.Data.DataColumn
        
        Private columnPN As Global.System.Data.DataColumn
        
        Private columndatereception As Global.System.Data.DataColumn
        
        Private column_RF_ As Global.System.Data.DataColumn
        
        Private columnqterecue As Global.System.Data.DataColumn
        
        Private columnqtefacturée As Global.System.Data.DataColumn
        
        Private columnPRICE As Global.System.Data.DataColumn
        
        Private columnTOTAL As Global.System.Data.DataColumn
        
        Private columnDEVISE As Global.System.Data.DataColumn
        
        Private column_PO_ As Global.System.Data.DataColumn
        
        Private columnFOURNISSEUR As Global.System.Data.DataColumn
        
        Private column_NbFacture_s_ As Global.System.Data.DataColumn
        
        Private columnDATEDEBUTECH As Global.System.Data.DataColumn
        
        Private column_FACTURESPM_ As Global.System.Data.DataColumn
        
        Private column_FACTURE_ As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES"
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
        Public ReadOnly Property SITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSITE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DEPOTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDEPOT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property datereceptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndatereception
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _RF_Column() As Global.System.Data.DataColumn
            Get
                Return Me.column_RF_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property qterecueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnqterecue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property qtefacturéeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnqtefacturée
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRICEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRICE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTAL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DEVISEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDEVISE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _PO_Column() As Global.System.Data.DataColumn
            Get
                Return Me.column_PO_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FOURNISSEURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFOURNISSEUR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _NbFacture_s_Column() As Global.System.Data.DataColumn
            Get
                Return Me.column_NbFacture_s_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATEDEBUTECHColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATEDEBUTECH
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _FACTURESPM_Column() As Global.System.Data.DataColumn
            Get
                Return Me.column_FACTURESPM_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _FACTURE_Column() As Global.System.Data.DataColumn
            Get
                Return Me.column_FACTURE_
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow
            Get
                Return CType(Me.Rows(index),TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow)
            End Get
        End Property
        
        Public Event TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRowChanging As TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRowChangeEventHandler
        
        Public Event TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRowChanged As TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRowChangeEventHandler
        
        Public Event TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRowDeleting As TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRowChangeEventHandler
        
        Public Event TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRowDeleted As TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow(ByVal row As TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow(ByVal SITE As String, ByVal DEPOT As String, ByVal PN As String, ByVal datereception As String, ByVal _RF_ As String, ByVal qterecue As Decimal, ByVal qtefacturée As Decimal, ByVal PRICE As Decimal, ByVal TOTAL As Decimal, ByVal DEVISE As String, ByVal _PO_ As String, ByVal FOURNISSEUR As String, ByVal _NbFacture_s_ As Integer, ByVal DATEDEBUTECH As String, ByVal _FACTURESPM_ As String, ByVal _FACTURE_ As String) As TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow
            Dim rowTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow As TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow = CType(Me.NewRow,TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow)
            Dim columnValuesArray() As Object = New Object() {SITE, DEPOT, PN, datereception, _RF_, qterecue, qtefacturée, PRICE, TOTAL, DEVISE, _PO_, FOURNISSEUR, _NbFacture_s_, DATEDEBUTECH, _FACTURESPM_, _FACTURE_}
            rowTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow)
            Return rowTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESDataTable = CType(MyBase.Clone,TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSITE = MyBase.Columns("SITE")
            Me.columnDEPOT = MyBase.Columns("DEPOT")
            Me.columnPN = MyBase.Columns("PN")
            Me.columndatereception = MyBase.Columns("datereception")
            Me.column_RF_ = MyBase.Columns("RF#")
            Me.columnqterecue = MyBase.Columns("qterecue")
            Me.columnqtefacturée = MyBase.Columns("qtefacturée")
            Me.columnPRICE = MyBase.Columns("PRICE")
            Me.columnTOTAL = MyBase.Columns("TOTAL")
            Me.columnDEVISE = MyBase.Columns("DEVISE")
            Me.column_PO_ = MyBase.Columns("PO#")
            Me.columnFOURNISSEUR = MyBase.Columns("FOURNISSEUR")
            Me.column_NbFacture_s_ = MyBase.Columns("NbFacture(s)")
            Me.columnDATEDEBUTECH = MyBase.Columns("DATEDEBUTECH")
            Me.column_FACTURESPM_ = MyBase.Columns("FACTURESPM#")
            Me.column_FACTURE_ = MyBase.Columns("FACTURE#")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSITE = New Global.System.Data.DataColumn("SITE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSITE)
            Me.columnDEPOT = New Global.System.Data.DataColumn("DEPOT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDEPOT)
            Me.columnPN = New Global.System.Data.DataColumn("PN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPN)
            Me.columndatereception = New Global.System.Data.DataColumn("datereception", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndatereception)
            Me.column_RF_ = New Global.System.Data.DataColumn("RF#", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_RF_)
            Me.columnqterecue = New Global.System.Data.DataColumn("qterecue", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqterecue)
            Me.columnqtefacturée = New Global.System.Data.DataColumn("qtefacturée", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqtefacturée)
            Me.columnPRICE = New Global.System.Data.DataColumn("PRICE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRICE)
            Me.columnTOTAL = New Global.System.Data.DataColumn("TOTAL", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTAL)
            Me.columnDEVISE = New Global.System.Data.DataColumn("DEVISE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDEVISE)
            Me.column_PO_ = New Global.System.Data.DataColumn("PO#", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_PO_)
            Me.columnFOURNISSEUR = New Global.System.Data.DataColumn("FOURNISSEUR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFOURNISSEUR)
            Me.column_NbFacture_s_ = New Global.System.Data.DataColumn("NbFacture(s)", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_NbFacture_s_)
            Me.columnDATEDEBUTECH = New Global.System.Data.DataColumn("DATEDEBUTECH", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATEDEBUTECH)
            Me.column_FACTURESPM_ = New Global.System.Data.DataColumn("FACTURESPM#", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_FACTURESPM_)
            Me.column_FACTURE_ = New Global.System.Data.DataColumn("FACTURE#", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_FACTURE_)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow() As TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow
            Return CType(Me.NewRow,TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRowChanged(Me, New TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRowChangeEvent(CType(e.Row,TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRowChanging(Me, New TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRowChangeEvent(CType(e.Row,TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRowDeleted(Me, New TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRowChangeEvent(CType(e.Row,TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRowDeleting(Me, New TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRowChangeEvent(CType(e.Row,TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow(ByVal row As TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_ACC_AnnualBreak_FactureesPasRecues = New DTS_ACC_AnnualBreak_FactureesPasRecues()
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
            attribute2.FixedValue = "TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESDataTable"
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
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES As TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES = CType(Me.Table,TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SITE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.SITEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SITE' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_FA"& _ 
                            "CTUREESPASRECUES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.SITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DEPOT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.DEPOTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DEPOT' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_FA"& _ 
                            "CTUREESPASRECUES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.DEPOTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.PNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PN' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_FACTU"& _ 
                            "REESPASRECUES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.PNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property datereception() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.datereceptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'datereception' dans la table 'TBL_ACCOUNTING_ANNU"& _ 
                            "ALBREAK_FACTUREESPASRECUES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.datereceptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _RF_() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._RF_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'RF#' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_FACT"& _ 
                            "UREESPASRECUES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._RF_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property qterecue() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.qterecueColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'qterecue' dans la table 'TBL_ACCOUNTING_ANNUALBREAK"& _ 
                            "_FACTUREESPASRECUES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.qterecueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property qtefacturée() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.qtefacturéeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'qtefacturée' dans la table 'TBL_ACCOUNTING_ANNUALBR"& _ 
                            "EAK_FACTUREESPASRECUES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.qtefacturéeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRICE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.PRICEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRICE' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_FAC"& _ 
                            "TUREESPASRECUES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.PRICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTAL() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.TOTALColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TOTAL' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_FAC"& _ 
                            "TUREESPASRECUES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.TOTALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DEVISE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.DEVISEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DEVISE' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_FA"& _ 
                            "CTUREESPASRECUES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.DEVISEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _PO_() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._PO_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PO#' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_FACT"& _ 
                            "UREESPASRECUES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._PO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FOURNISSEUR() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.FOURNISSEURColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FOURNISSEUR' dans la table 'TBL_ACCOUNTING_ANNUALBR"& _ 
                            "EAK_FACTUREESPASRECUES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.FOURNISSEURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _NbFacture_s_() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._NbFacture_s_Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NbFacture(s)' dans la table 'TBL_ACCOUNTING_ANNUAL"& _ 
                            "BREAK_FACTUREESPASRECUES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._NbFacture_s_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATEDEBUTECH() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.DATEDEBUTECHColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATEDEBUTECH' dans la table 'TBL_ACCOUNTING_ANNUAL"& _ 
                            "BREAK_FACTUREESPASRECUES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.DATEDEBUTECHColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _FACTURESPM_() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._FACTURESPM_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FACTURESPM#' dans la table 'TBL_ACCOUNTING_ANNUALB"& _ 
                            "REAK_FACTUREESPASRECUES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._FACTURESPM_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _FACTURE_() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._FACTURE_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FACTURE#' dans la table 'TBL_ACCOUNTING_ANNUALBREA"& _ 
                            "K_FACTUREESPASRECUES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._FACTURE_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.SITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSITENull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.SITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDEPOTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.DEPOTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEPOTNull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.DEPOTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.PNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPNNull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.PNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdatereceptionNull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.datereceptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdatereceptionNull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.datereceptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_RF_Null() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._RF_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_RF_Null()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._RF_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsqterecueNull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.qterecueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetqterecueNull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.qterecueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsqtefacturéeNull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.qtefacturéeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetqtefacturéeNull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.qtefacturéeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRICENull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.PRICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRICENull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.PRICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALNull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.TOTALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALNull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.TOTALColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDEVISENull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.DEVISEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEVISENull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.DEVISEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_PO_Null() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._PO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_PO_Null()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._PO_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFOURNISSEURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.FOURNISSEURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFOURNISSEURNull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.FOURNISSEURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_NbFacture_s_Null() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._NbFacture_s_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_NbFacture_s_Null()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._NbFacture_s_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATEDEBUTECHNull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.DATEDEBUTECHColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATEDEBUTECHNull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES.DATEDEBUTECHColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_FACTURESPM_Null() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._FACTURESPM_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_FACTURESPM_Null()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._FACTURESPM_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_FACTURE_Null() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._FACTURE_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_FACTURE_Null()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUES._FACTURE_Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_ACCOUNTING_ANNUALBREAK_FACTUREESPASRECUESRow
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
