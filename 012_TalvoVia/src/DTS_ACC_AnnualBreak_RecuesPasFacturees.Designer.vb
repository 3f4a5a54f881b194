'''<summary>
'''Represente un jeu de données typées.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("DTS_ACC_AnnualBreak_RecuesPasFacturees"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class DTS_ACC_AnnualBreak_RecuesPasFacturees
    Inherits Global.System.Data.DataSet
    
    Private tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES As TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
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
            If (Not (ds.Tables("TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESDataTable(ds.Tables("TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES")))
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
    Public ReadOnly Property TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES() As TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESDataTable
        Get
            Return Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES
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
        Dim cln As DTS_ACC_AnnualBreak_RecuesPasFacturees = CType(MyBase.Clone,DTS_ACC_AnnualBreak_RecuesPasFacturees)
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
            If (Not (ds.Tables("TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES")) Is Nothing) Then
                MyBase.Tables.Add(New TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESDataTable(ds.Tables("TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES")))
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
        Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES = CType(MyBase.Tables("TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES"),TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES) Is Nothing) Then
                Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "DTS_ACC_AnnualBreak_RecuesPasFacturees"
        Me.Prefix = ""
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES = New TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESDataTable()
        MyBase.Tables.Add(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES() As Boolean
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
        Dim ds As DTS_ACC_AnnualBreak_RecuesPasFacturees = New DTS_ACC_AnnualBreak_RecuesPasFacturees()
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
    
    Public Delegate Sub TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRowChangeEvent)
    
    '''<summary>
    '''Represente la table de datas typée TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSITE As Global.System.Data.DataColumn
        
        Private columnDEPOT As Global.System.Data.DataColumn
        
        Private columnPN As Global.System.Data.DataColumn
        
        Private columnQteCommandée As Global.System.Data.DataColumn
        
        Private columnqterecue As Global.System.Data.DataColumn
        
        Private columnqtereçuenonfacturée As Global.System.Data.DataColumn
        
        Private columnqtefacturée2007 As Global.System.Data.DataColumn
        
        Private columnqtefacturée2008 As Global.System.Data.DataColumn
        
        Private columnPRICE As Global.System.Data.DataColumn
        
        Private columnTOTAL As Global.System.Data.DataColumn
        
        Private columnDEVISE As Global.System.Data.DataColumn
        
        Private column_PO_ As Global.System.Data.DataColumn
        
        Private column_PO__s_DATE As Global.System.Data.DataColumn
        
        Private columnFOURNISSEUR As Global.System.Data.DataColumn
        
        Private column_NbReception_s_ As Global.System.Data.DataColumn
        
        Private column_RF_ As Global.System.Data.DataColumn
        
        Private column_RF__s_DATE As Global.System.Data.DataColumn
        
        Private column_NbFacture_s_ As Global.System.Data.DataColumn
        
        Private columnLAST_INVOICE_DATE As Global.System.Data.DataColumn
        
        Private column_FACTURESPM_ As Global.System.Data.DataColumn
        
        Private column_FACTURE_ As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES"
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
        Public ReadOnly Property QteCommandéeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQteCommandée
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property qterecueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnqterecue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property qtereçuenonfacturéeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnqtereçuenonfacturée
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property qtefacturée2007Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnqtefacturée2007
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property qtefacturée2008Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnqtefacturée2008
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
        Public ReadOnly Property _PO__s_DATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_PO__s_DATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FOURNISSEURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFOURNISSEUR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _NbReception_s_Column() As Global.System.Data.DataColumn
            Get
                Return Me.column_NbReception_s_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _RF_Column() As Global.System.Data.DataColumn
            Get
                Return Me.column_RF_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _RF__s_DATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_RF__s_DATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _NbFacture_s_Column() As Global.System.Data.DataColumn
            Get
                Return Me.column_NbFacture_s_
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LAST_INVOICE_DATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLAST_INVOICE_DATE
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow
            Get
                Return CType(Me.Rows(index),TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow)
            End Get
        End Property
        
        Public Event TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRowChanging As TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRowChangeEventHandler
        
        Public Event TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRowChanged As TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRowChangeEventHandler
        
        Public Event TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRowDeleting As TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRowChangeEventHandler
        
        Public Event TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRowDeleted As TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow(ByVal row As TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow( _
                    ByVal SITE As String,  _
                    ByVal DEPOT As String,  _
                    ByVal PN As String,  _
                    ByVal QteCommandée As Decimal,  _
                    ByVal qterecue As Decimal,  _
                    ByVal qtereçuenonfacturée As Decimal,  _
                    ByVal qtefacturée2007 As Decimal,  _
                    ByVal qtefacturée2008 As Decimal,  _
                    ByVal PRICE As Decimal,  _
                    ByVal TOTAL As Decimal,  _
                    ByVal DEVISE As String,  _
                    ByVal _PO_ As String,  _
                    ByVal _PO__s_DATE As String,  _
                    ByVal FOURNISSEUR As String,  _
                    ByVal _NbReception_s_ As Integer,  _
                    ByVal _RF_ As String,  _
                    ByVal _RF__s_DATE As String,  _
                    ByVal _NbFacture_s_ As Integer,  _
                    ByVal LAST_INVOICE_DATE As String,  _
                    ByVal _FACTURESPM_ As String,  _
                    ByVal _FACTURE_ As String) As TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow
            Dim rowTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow As TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow = CType(Me.NewRow,TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow)
            Dim columnValuesArray() As Object = New Object() {SITE, DEPOT, PN, QteCommandée, qterecue, qtereçuenonfacturée, qtefacturée2007, qtefacturée2008, PRICE, TOTAL, DEVISE, _PO_, _PO__s_DATE, FOURNISSEUR, _NbReception_s_, _RF_, _RF__s_DATE, _NbFacture_s_, LAST_INVOICE_DATE, _FACTURESPM_, _FACTURE_}
            rowTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow)
            Return rowTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESDataTable = CType(MyBase.Clone,TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSITE = MyBase.Columns("SITE")
            Me.columnDEPOT = MyBase.Columns("DEPOT")
            Me.columnPN = MyBase.Columns("PN")
            Me.columnQteCommandée = MyBase.Columns("QteCommandée")
            Me.columnqterecue = MyBase.Columns("qterecue")
            Me.columnqtereçuenonfacturée = MyBase.Columns("qtereçuenonfacturée")
            Me.columnqtefacturée2007 = MyBase.Columns("qtefacturée2007")
            Me.columnqtefacturée2008 = MyBase.Columns("qtefacturée2008")
            Me.columnPRICE = MyBase.Columns("PRICE")
            Me.columnTOTAL = MyBase.Columns("TOTAL")
            Me.columnDEVISE = MyBase.Columns("DEVISE")
            Me.column_PO_ = MyBase.Columns("PO#")
            Me.column_PO__s_DATE = MyBase.Columns("PO#'s DATE")
            Me.columnFOURNISSEUR = MyBase.Columns("FOURNISSEUR")
            Me.column_NbReception_s_ = MyBase.Columns("NbReception(s)")
            Me.column_RF_ = MyBase.Columns("RF#")
            Me.column_RF__s_DATE = MyBase.Columns("RF#'s DATE")
            Me.column_NbFacture_s_ = MyBase.Columns("NbFacture(s)")
            Me.columnLAST_INVOICE_DATE = MyBase.Columns("LAST_INVOICE_DATE")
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
            Me.columnQteCommandée = New Global.System.Data.DataColumn("QteCommandée", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQteCommandée)
            Me.columnqterecue = New Global.System.Data.DataColumn("qterecue", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqterecue)
            Me.columnqtereçuenonfacturée = New Global.System.Data.DataColumn("qtereçuenonfacturée", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqtereçuenonfacturée)
            Me.columnqtefacturée2007 = New Global.System.Data.DataColumn("qtefacturée2007", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqtefacturée2007)
            Me.columnqtefacturée2008 = New Global.System.Data.DataColumn("qtefacturée2008", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqtefacturée2008)
            Me.columnPRICE = New Global.System.Data.DataColumn("PRICE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRICE)
            Me.columnTOTAL = New Global.System.Data.DataColumn("TOTAL", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTAL)
            Me.columnDEVISE = New Global.System.Data.DataColumn("DEVISE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDEVISE)
            Me.column_PO_ = New Global.System.Data.DataColumn("PO#", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_PO_)
            Me.column_PO__s_DATE = New Global.System.Data.DataColumn("PO#'s DATE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_PO__s_DATE)
            Me.columnFOURNISSEUR = New Global.System.Data.DataColumn("FOURNISSEUR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFOURNISSEUR)
            Me.column_NbReception_s_ = New Global.System.Data.DataColumn("NbReception(s)", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_NbReception_s_)
            Me.column_RF_ = New Global.System.Data.DataColumn("RF#", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_RF_)
            Me.column_RF__s_DATE = New Global.System.Data.DataColumn("RF#'s DATE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_RF__s_DATE)
            Me.column_NbFacture_s_ = New Global.System.Data.DataColumn("NbFacture(s)", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_NbFacture_s_)
            Me.columnLAST_INVOICE_DATE = New Global.System.Data.DataColumn("LAST_INVOICE_DATE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLAST_INVOICE_DATE)
            Me.column_FACTURESPM_ = New Global.System.Data.DataColumn("FACTURESPM#", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_FACTURESPM_)
            Me.column_FACTURE_ = New Global.System.Data.DataColumn("FACTURE#", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_FACTURE_)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow() As TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow
            Return CType(Me.NewRow,TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRowChanged(Me, New TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRowChangeEvent(CType(e.Row,TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRowChanging(Me, New TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRowChangeEvent(CType(e.Row,TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRowDeleted(Me, New TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRowChangeEvent(CType(e.Row,TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRowDeleting(Me, New TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRowChangeEvent(CType(e.Row,TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow(ByVal row As TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_ACC_AnnualBreak_RecuesPasFacturees = New DTS_ACC_AnnualBreak_RecuesPasFacturees()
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
            attribute2.FixedValue = "TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESDataTable"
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
    '''Represente la ligne de données typées TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES As TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES = CType(Me.Table,TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SITE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.SITEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SITE' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_RECUESPASF"& _ 
                            "ACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.SITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DEPOT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.DEPOTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DEPOT' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_RECUESPAS"& _ 
                            "FACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.DEPOTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.PNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PN' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFA"& _ 
                            "CTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.PNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QteCommandée() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.QteCommandéeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QteCommandée' dans la table 'TBL_ACCOUNTING_ANNUALBREAK"& _ 
                            "_RECUESPASFACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.QteCommandéeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property qterecue() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.qterecueColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'qterecue' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_RECU"& _ 
                            "ESPASFACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.qterecueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property qtereçuenonfacturée() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.qtereçuenonfacturéeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'qtereçuenonfacturée' dans la table 'TBL_ACCOUNTING_ANNUAL"& _ 
                            "BREAK_RECUESPASFACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.qtereçuenonfacturéeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property qtefacturée2007() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.qtefacturée2007Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'qtefacturée2007' dans la table 'TBL_ACCOUNTING_ANNUALBRE"& _ 
                            "AK_RECUESPASFACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.qtefacturée2007Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property qtefacturée2008() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.qtefacturée2008Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'qtefacturée2008' dans la table 'TBL_ACCOUNTING_ANNUALBRE"& _ 
                            "AK_RECUESPASFACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.qtefacturée2008Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRICE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.PRICEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRICE' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_RECUESP"& _ 
                            "ASFACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.PRICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTAL() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.TOTALColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TOTAL' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_RECUESP"& _ 
                            "ASFACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.TOTALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DEVISE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.DEVISEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DEVISE' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_RECUES"& _ 
                            "PASFACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.DEVISEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _PO_() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._PO_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PO#' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_RECUESPAS"& _ 
                            "FACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._PO_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _PO__s_DATE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._PO__s_DATEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PO#'s DATE' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_RE"& _ 
                            "CUESPASFACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._PO__s_DATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FOURNISSEUR() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.FOURNISSEURColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FOURNISSEUR' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_REC"& _ 
                            "UESPASFACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.FOURNISSEURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _NbReception_s_() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._NbReception_s_Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NbReception(s)' dans la table 'TBL_ACCOUNTING_ANNUALBREAK"& _ 
                            "_RECUESPASFACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._NbReception_s_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _RF_() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._RF_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'RF#' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_RECUESPAS"& _ 
                            "FACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._RF_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _RF__s_DATE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._RF__s_DATEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'RF#'s DATE' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_RE"& _ 
                            "CUESPASFACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._RF__s_DATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _NbFacture_s_() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._NbFacture_s_Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NbFacture(s)' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_R"& _ 
                            "ECUESPASFACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._NbFacture_s_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LAST_INVOICE_DATE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.LAST_INVOICE_DATEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LAST_INVOICE_DATE' dans la table 'TBL_ACCOUNTING_ANNUALBR"& _ 
                            "EAK_RECUESPASFACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.LAST_INVOICE_DATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _FACTURESPM_() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._FACTURESPM_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FACTURESPM#' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_R"& _ 
                            "ECUESPASFACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._FACTURESPM_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _FACTURE_() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._FACTURE_Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FACTURE#' dans la table 'TBL_ACCOUNTING_ANNUALBREAK_RECU"& _ 
                            "ESPASFACTUREES' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._FACTURE_Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.SITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSITENull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.SITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDEPOTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.DEPOTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEPOTNull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.DEPOTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.PNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPNNull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.PNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQteCommandéeNull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.QteCommandéeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQteCommandéeNull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.QteCommandéeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsqterecueNull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.qterecueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetqterecueNull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.qterecueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsqtereçuenonfacturéeNull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.qtereçuenonfacturéeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetqtereçuenonfacturéeNull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.qtereçuenonfacturéeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isqtefacturée2007Null() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.qtefacturée2007Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setqtefacturée2007Null()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.qtefacturée2007Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isqtefacturée2008Null() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.qtefacturée2008Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setqtefacturée2008Null()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.qtefacturée2008Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRICENull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.PRICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRICENull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.PRICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALNull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.TOTALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALNull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.TOTALColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDEVISENull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.DEVISEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEVISENull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.DEVISEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_PO_Null() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._PO_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_PO_Null()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._PO_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_PO__s_DATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._PO__s_DATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_PO__s_DATENull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._PO__s_DATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFOURNISSEURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.FOURNISSEURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFOURNISSEURNull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.FOURNISSEURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_NbReception_s_Null() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._NbReception_s_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_NbReception_s_Null()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._NbReception_s_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_RF_Null() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._RF_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_RF_Null()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._RF_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_RF__s_DATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._RF__s_DATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_RF__s_DATENull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._RF__s_DATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_NbFacture_s_Null() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._NbFacture_s_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_NbFacture_s_Null()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._NbFacture_s_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLAST_INVOICE_DATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.LAST_INVOICE_DATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLAST_INVOICE_DATENull()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.LAST_INVOICE_DATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_FACTURESPM_Null() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._FACTURESPM_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_FACTURESPM_Null()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._FACTURESPM_Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_FACTURE_Null() As Boolean
            Return Me.IsNull(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._FACTURE_Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_FACTURE_Null()
            Me(Me.tableTBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES._FACTURE_Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represente les données d'événement de la ligne de données typées TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREES.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_ACCOUNTING_ANNUALBREAK_RECUESPASFACTUREESRow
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
