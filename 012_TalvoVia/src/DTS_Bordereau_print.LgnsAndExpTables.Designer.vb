Option Strict Off
Option Explicit On

Partial Public Class DTS_Bordereau_print
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TBL_VLGNS_PRINTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CONDITIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONDITION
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_VLGNS_PRINTRow
            Get
                Return CType(Me.Rows(index),TBL_VLGNS_PRINTRow)
            End Get
        End Property
        
        Public Event TBL_VLGNS_PRINTRowChanging As TBL_VLGNS_PRINTRowChangeEventHandler
        
        Public Event TBL_VLGNS_PRINTRowChanged As TBL_VLGNS_PRINTRowChangeEventHandler
        
        Public Event TBL_VLGNS_PRINTRowDeleting As TBL_VLGNS_PRINTRowChangeEventHandler
        
        Public Event TBL_VLGNS_PRINTRowDeleted As TBL_VLGNS_PRINTRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_VLGNS_PRINTRow(ByVal row As TBL_VLGNS_PRINTRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_VLGNS_PRINTRow( _
                    ByVal PN As String,  _
                    ByVal DESCRIPTION As String,  _
                    ByVal RANG As Integer,  _
                    ByVal QTE As Decimal,  _
                    ByVal UOM As String,  _
                    ByVal CONDITION As String,  _
                    ByVal SN As String,  _
                    ByVal BN As String,  _
                    ByVal INTERNALNUMBER As String) As TBL_VLGNS_PRINTRow
            Dim rowTBL_VLGNS_PRINTRow As TBL_VLGNS_PRINTRow = CType(Me.NewRow,TBL_VLGNS_PRINTRow)
            Dim columnValuesArray() As Object = New Object() {PN, DESCRIPTION, RANG, QTE, UOM, CONDITION, SN, BN, INTERNALNUMBER}
            rowTBL_VLGNS_PRINTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_VLGNS_PRINTRow)
            Return rowTBL_VLGNS_PRINTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_VLGNS_PRINTDataTable = CType(MyBase.Clone,TBL_VLGNS_PRINTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_VLGNS_PRINTDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnPN = MyBase.Columns("PN")
            Me.columnDESCRIPTION = MyBase.Columns("DESCRIPTION")
            Me.columnRANG = MyBase.Columns("RANG")
            Me.columnQTE = MyBase.Columns("QTE")
            Me.columnUOM = MyBase.Columns("UOM")
            Me.columnCONDITION = MyBase.Columns("CONDITION")
            Me.columnSN = MyBase.Columns("SN")
            Me.columnBN = MyBase.Columns("BN")
            Me.columnINTERNALNUMBER = MyBase.Columns("INTERNALNUMBER")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnPN = New Global.System.Data.DataColumn("PN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPN)
            Me.columnDESCRIPTION = New Global.System.Data.DataColumn("DESCRIPTION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPTION)
            Me.columnRANG = New Global.System.Data.DataColumn("RANG", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRANG)
            Me.columnQTE = New Global.System.Data.DataColumn("QTE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnQTE)
            Me.columnUOM = New Global.System.Data.DataColumn("UOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUOM)
            Me.columnCONDITION = New Global.System.Data.DataColumn("CONDITION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONDITION)
            Me.columnSN = New Global.System.Data.DataColumn("SN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSN)
            Me.columnBN = New Global.System.Data.DataColumn("BN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBN)
            Me.columnINTERNALNUMBER = New Global.System.Data.DataColumn("INTERNALNUMBER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINTERNALNUMBER)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_VLGNS_PRINTRow() As TBL_VLGNS_PRINTRow
            Return CType(Me.NewRow,TBL_VLGNS_PRINTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_VLGNS_PRINTRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_VLGNS_PRINTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_VLGNS_PRINTRowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_VLGNS_PRINTRowChanged(Me, New TBL_VLGNS_PRINTRowChangeEvent(CType(e.Row,TBL_VLGNS_PRINTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_VLGNS_PRINTRowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_VLGNS_PRINTRowChanging(Me, New TBL_VLGNS_PRINTRowChangeEvent(CType(e.Row,TBL_VLGNS_PRINTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_VLGNS_PRINTRowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_VLGNS_PRINTRowDeleted(Me, New TBL_VLGNS_PRINTRowChangeEvent(CType(e.Row,TBL_VLGNS_PRINTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_VLGNS_PRINTRowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_VLGNS_PRINTRowDeleting(Me, New TBL_VLGNS_PRINTRowChangeEvent(CType(e.Row,TBL_VLGNS_PRINTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_VLGNS_PRINTRow(ByVal row As TBL_VLGNS_PRINTRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_Bordereau_print = New DTS_Bordereau_print()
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
            attribute2.FixedValue = "TBL_VLGNS_PRINTDataTable"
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
    Partial Public Class TBL_VEXP_PRINTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnNUMDOC As Global.System.Data.DataColumn
        
        Private columnDATEEXP As Global.System.Data.DataColumn
        
        Private columnCOCENCLOSED As Global.System.Data.DataColumn
        
        Private columnPRENOM As Global.System.Data.DataColumn
        
        Private columnNOM As Global.System.Data.DataColumn
        
        Private columnCOMMENTAIRE As Global.System.Data.DataColumn
        
        Private columnTRANS_CODE As Global.System.Data.DataColumn
        
        Private columnTRANS_NOM As Global.System.Data.DataColumn
        
        Private columnEX1EUR1 As Global.System.Data.DataColumn
        
        Private columnDATEDOCDOUANE As Global.System.Data.DataColumn
        
        Private columnINVOICE As Global.System.Data.DataColumn
        
        Private columnAWB As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_VEXP_PRINT"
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
        Public ReadOnly Property NUMDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMDOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATEEXPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATEEXP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COCENCLOSEDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOCENCLOSED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRENOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRENOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COMMENTAIREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMMENTAIRE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TRANS_CODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTRANS_CODE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TRANS_NOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTRANS_NOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EX1EUR1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnEX1EUR1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATEDOCDOUANEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATEDOCDOUANE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property INVOICEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnINVOICE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AWBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAWB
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_VEXP_PRINTRow
            Get
                Return CType(Me.Rows(index),TBL_VEXP_PRINTRow)
            End Get
        End Property
        
        Public Event TBL_VEXP_PRINTRowChanging As TBL_VEXP_PRINTRowChangeEventHandler
        
        Public Event TBL_VEXP_PRINTRowChanged As TBL_VEXP_PRINTRowChangeEventHandler
        
        Public Event TBL_VEXP_PRINTRowDeleting As TBL_VEXP_PRINTRowChangeEventHandler
        
        Public Event TBL_VEXP_PRINTRowDeleted As TBL_VEXP_PRINTRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_VEXP_PRINTRow(ByVal row As TBL_VEXP_PRINTRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_VEXP_PRINTRow( _
                    ByVal NUMDOC As String,  _
                    ByVal DATEEXP As Date,  _
                    ByVal COCENCLOSED As String,  _
                    ByVal PRENOM As String,  _
                    ByVal NOM As String,  _
                    ByVal COMMENTAIRE As String,  _
                    ByVal TRANS_CODE As String,  _
                    ByVal TRANS_NOM As String,  _
                    ByVal EX1EUR1 As String,  _
                    ByVal DATEDOCDOUANE As Date,  _
                    ByVal INVOICE As String,  _
                    ByVal AWB As String) As TBL_VEXP_PRINTRow
            Dim rowTBL_VEXP_PRINTRow As TBL_VEXP_PRINTRow = CType(Me.NewRow,TBL_VEXP_PRINTRow)
            Dim columnValuesArray() As Object = New Object() {NUMDOC, DATEEXP, COCENCLOSED, PRENOM, NOM, COMMENTAIRE, TRANS_CODE, TRANS_NOM, EX1EUR1, DATEDOCDOUANE, INVOICE, AWB}
            rowTBL_VEXP_PRINTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_VEXP_PRINTRow)
            Return rowTBL_VEXP_PRINTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_VEXP_PRINTDataTable = CType(MyBase.Clone,TBL_VEXP_PRINTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_VEXP_PRINTDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNUMDOC = MyBase.Columns("NUMDOC")
            Me.columnDATEEXP = MyBase.Columns("DATEEXP")
            Me.columnCOCENCLOSED = MyBase.Columns("COCENCLOSED")
            Me.columnPRENOM = MyBase.Columns("PRENOM")
            Me.columnNOM = MyBase.Columns("NOM")
            Me.columnCOMMENTAIRE = MyBase.Columns("COMMENTAIRE")
            Me.columnTRANS_CODE = MyBase.Columns("TRANS_CODE")
            Me.columnTRANS_NOM = MyBase.Columns("TRANS_NOM")
            Me.columnEX1EUR1 = MyBase.Columns("EX1EUR1")
            Me.columnDATEDOCDOUANE = MyBase.Columns("DATEDOCDOUANE")
            Me.columnINVOICE = MyBase.Columns("INVOICE")
            Me.columnAWB = MyBase.Columns("AWB")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNUMDOC = New Global.System.Data.DataColumn("NUMDOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMDOC)
            Me.columnDATEEXP = New Global.System.Data.DataColumn("DATEEXP", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATEEXP)
            Me.columnCOCENCLOSED = New Global.System.Data.DataColumn("COCENCLOSED", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOCENCLOSED)
            Me.columnPRENOM = New Global.System.Data.DataColumn("PRENOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRENOM)
            Me.columnNOM = New Global.System.Data.DataColumn("NOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOM)
            Me.columnCOMMENTAIRE = New Global.System.Data.DataColumn("COMMENTAIRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMMENTAIRE)
            Me.columnTRANS_CODE = New Global.System.Data.DataColumn("TRANS_CODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRANS_CODE)
            Me.columnTRANS_NOM = New Global.System.Data.DataColumn("TRANS_NOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTRANS_NOM)
            Me.columnEX1EUR1 = New Global.System.Data.DataColumn("EX1EUR1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEX1EUR1)
            Me.columnDATEDOCDOUANE = New Global.System.Data.DataColumn("DATEDOCDOUANE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATEDOCDOUANE)
            Me.columnINVOICE = New Global.System.Data.DataColumn("INVOICE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINVOICE)
            Me.columnAWB = New Global.System.Data.DataColumn("AWB", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAWB)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_VEXP_PRINTRow() As TBL_VEXP_PRINTRow
            Return CType(Me.NewRow,TBL_VEXP_PRINTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_VEXP_PRINTRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_VEXP_PRINTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_VEXP_PRINTRowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_VEXP_PRINTRowChanged(Me, New TBL_VEXP_PRINTRowChangeEvent(CType(e.Row,TBL_VEXP_PRINTRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
