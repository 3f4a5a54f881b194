Option Strict Off
Option Explicit On

Partial Public Class DTS_Exc_PrintFlatStock
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TBL_EXC_LGNCMDCLIENTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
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
                    ByVal DELAY As Integer,  _
                    ByVal SNATTENDU As String,  _
                    ByVal PN As String,  _
                    ByVal DESCRIPTION As String,  _
                    ByVal EXCHANGERATEDATE As Date,  _
                    ByVal IDLGNE As Integer,  _
                    ByVal IDCOND As Integer,  _
                    ByVal CONDITION As String,  _
                    ByVal INCOTERM As String) As TBL_EXC_LGNCMDCLIENTRow
            Dim rowTBL_EXC_LGNCMDCLIENTRow As TBL_EXC_LGNCMDCLIENTRow = CType(Me.NewRow,TBL_EXC_LGNCMDCLIENTRow)
            Dim columnValuesArray() As Object = New Object() {ID, IDREF, IDDEVISEA, IDDEVISEV, IDINCOTERM, IDTIERS_FOUR, IDREPAIRTYPE, PRIXUNITA, PRIXUNITV, COMMENT, DELAY, SNATTENDU, PN, DESCRIPTION, EXCHANGERATEDATE, IDLGNE, IDCOND, CONDITION, INCOTERM}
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
            Me.columnDELAY = MyBase.Columns("DELAY")
            Me.columnSNATTENDU = MyBase.Columns("SNATTENDU")
            Me.columnPN = MyBase.Columns("PN")
            Me.columnDESCRIPTION = MyBase.Columns("DESCRIPTION")
            Me.columnEXCHANGERATEDATE = MyBase.Columns("EXCHANGERATEDATE")
            Me.columnIDLGNE = MyBase.Columns("IDLGNE")
            Me.columnIDCOND = MyBase.Columns("IDCOND")
            Me.columnCONDITION = MyBase.Columns("CONDITION")
            Me.columnINCOTERM = MyBase.Columns("INCOTERM")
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
            Me.columnDELAY = New Global.System.Data.DataColumn("DELAY", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDELAY)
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
            Me.columnINCOTERM = New Global.System.Data.DataColumn("INCOTERM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINCOTERM)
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
            RaiseEvent TBL_EXC_LGNCMDCLIENTRowChanged(Me, New TBL_EXC_LGNCMDCLIENTRowChangeEvent(CType(e.Row,TBL_EXC_LGNCMDCLIENTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TBL_EXC_LGNCMDCLIENTRowChanging(Me, New TBL_EXC_LGNCMDCLIENTRowChangeEvent(CType(e.Row,TBL_EXC_LGNCMDCLIENTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TBL_EXC_LGNCMDCLIENTRowDeleted(Me, New TBL_EXC_LGNCMDCLIENTRowChangeEvent(CType(e.Row,TBL_EXC_LGNCMDCLIENTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TBL_EXC_LGNCMDCLIENTRowDeleting(Me, New TBL_EXC_LGNCMDCLIENTRowChangeEvent(CType(e.Row,TBL_EXC_LGNCMDCLIENTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_EXC_LGNCMDCLIENTRow(ByVal row As TBL_EXC_LGNCMDCLIENTRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_Exc_PrintFlatStock = New DTS_Exc_PrintFlatStock()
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TBL_InfoLivraisonDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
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
            Me.TableName = "TBL_InfoLivraison"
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
        Public ReadOnly Property IDTableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDTable
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NOMSITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOMSITE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ADRESSE1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnADRESSE1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ADRESSE2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnADRESSE2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ADRESSE3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnADRESSE3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ZCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VILLEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVILLE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ETATColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnETAT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDPAYSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDPAYS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TELColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTEL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FAXColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFAX
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MAILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMAIL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property paysColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpays
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_InfoLivraisonRow
            Get
                Return CType(Me.Rows(index),TBL_InfoLivraisonRow)
            End Get
        End Property
        
        Public Event TBL_InfoLivraisonRowChanging As TBL_InfoLivraisonRowChangeEventHandler
        
        Public Event TBL_InfoLivraisonRowChanged As TBL_InfoLivraisonRowChangeEventHandler
        
        Public Event TBL_InfoLivraisonRowDeleting As TBL_InfoLivraisonRowChangeEventHandler
        
        Public Event TBL_InfoLivraisonRowDeleted As TBL_InfoLivraisonRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_InfoLivraisonRow(ByVal row As TBL_InfoLivraisonRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_InfoLivraisonRow( _
                    ByVal IDTable As Integer,  _
                    ByVal NOMSITE As String,  _
                    ByVal ADRESSE1 As String,  _
                    ByVal ADRESSE2 As String,  _
                    ByVal ADRESSE3 As String,  _
                    ByVal ZC As String,  _
                    ByVal VILLE As String,  _
                    ByVal ETAT As String,  _
                    ByVal IDPAYS As Integer,  _
                    ByVal TEL As String,  _
                    ByVal FAX As String,  _
                    ByVal MAIL As String,  _
                    ByVal pays As String,  _
                    ByVal ID As Integer) As TBL_InfoLivraisonRow
            Dim rowTBL_InfoLivraisonRow As TBL_InfoLivraisonRow = CType(Me.NewRow,TBL_InfoLivraisonRow)
            Dim columnValuesArray() As Object = New Object() {IDTable, NOMSITE, ADRESSE1, ADRESSE2, ADRESSE3, ZC, VILLE, ETAT, IDPAYS, TEL, FAX, MAIL, pays, ID}
            rowTBL_InfoLivraisonRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_InfoLivraisonRow)
            Return rowTBL_InfoLivraisonRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_InfoLivraisonDataTable = CType(MyBase.Clone,TBL_InfoLivraisonDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_InfoLivraisonDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIDTable = MyBase.Columns("IDTable")
            Me.columnNOMSITE = MyBase.Columns("NOMSITE")
            Me.columnADRESSE1 = MyBase.Columns("ADRESSE1")
            Me.columnADRESSE2 = MyBase.Columns("ADRESSE2")
            Me.columnADRESSE3 = MyBase.Columns("ADRESSE3")
            Me.columnZC = MyBase.Columns("ZC")
            Me.columnVILLE = MyBase.Columns("VILLE")
            Me.columnETAT = MyBase.Columns("ETAT")
            Me.columnIDPAYS = MyBase.Columns("IDPAYS")
            Me.columnTEL = MyBase.Columns("TEL")
            Me.columnFAX = MyBase.Columns("FAX")
            Me.columnMAIL = MyBase.Columns("MAIL")
            Me.columnpays = MyBase.Columns("pays")
            Me.columnID = MyBase.Columns("ID")
        End Sub
        
    End Class
    
End Class
