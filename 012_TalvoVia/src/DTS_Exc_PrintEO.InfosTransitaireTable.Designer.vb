Option Strict Off
Option Explicit On

Partial Public Class DTS_Exc_PrintEO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TBL_InfoLivraisonDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TBL_InfoLivraisonRowChanged(Me, New TBL_InfoLivraisonRowChangeEvent(CType(e.Row,TBL_InfoLivraisonRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TBL_InfoLivraisonRowChanging(Me, New TBL_InfoLivraisonRowChangeEvent(CType(e.Row,TBL_InfoLivraisonRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TBL_InfoLivraisonRowDeleted(Me, New TBL_InfoLivraisonRowChangeEvent(CType(e.Row,TBL_InfoLivraisonRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TBL_InfoLivraisonRowDeleting(Me, New TBL_InfoLivraisonRowChangeEvent(CType(e.Row,TBL_InfoLivraisonRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_InfoLivraisonRow(ByVal row As TBL_InfoLivraisonRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_Exc_PrintEO = New DTS_Exc_PrintEO()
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
            attribute2.FixedValue = "TBL_InfoLivraisonDataTable"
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
    Partial Public Class TBL_REP_INFOSTRANSITAIREDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnIDDOCPARENT As Global.System.Data.DataColumn
        
        Private columnIDTIERS_TRANSITAIRE As Global.System.Data.DataColumn
        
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
        
        Private columnColumn1 As Global.System.Data.DataColumn
        
        Private columnDATE As Global.System.Data.DataColumn
        
        Private columnPAYS As Global.System.Data.DataColumn
        
        Private columnCOMPTE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_REP_INFOSTRANSITAIRE"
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
        Public ReadOnly Property IDDOCPARENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDOCPARENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDTIERS_TRANSITAIREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDTIERS_TRANSITAIRE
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
        Public ReadOnly Property Column1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumn1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PAYSColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPAYS
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COMPTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMPTE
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_REP_INFOSTRANSITAIRERow
            Get
                Return CType(Me.Rows(index),TBL_REP_INFOSTRANSITAIRERow)
            End Get
        End Property
        
        Public Event TBL_REP_INFOSTRANSITAIRERowChanging As TBL_REP_INFOSTRANSITAIRERowChangeEventHandler
        
        Public Event TBL_REP_INFOSTRANSITAIRERowChanged As TBL_REP_INFOSTRANSITAIRERowChangeEventHandler
        
        Public Event TBL_REP_INFOSTRANSITAIRERowDeleting As TBL_REP_INFOSTRANSITAIRERowChangeEventHandler
        
        Public Event TBL_REP_INFOSTRANSITAIRERowDeleted As TBL_REP_INFOSTRANSITAIRERowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_REP_INFOSTRANSITAIRERow(ByVal row As TBL_REP_INFOSTRANSITAIRERow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_REP_INFOSTRANSITAIRERow( _
                    ByVal ID As Integer,  _
                    ByVal IDDOCPARENT As Integer,  _
                    ByVal IDTIERS_TRANSITAIRE As Integer,  _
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
                    ByVal Column1 As String,  _
                    ByVal _DATE As Date,  _
                    ByVal PAYS As String,  _
                    ByVal COMPTE As String) As TBL_REP_INFOSTRANSITAIRERow
            Dim rowTBL_REP_INFOSTRANSITAIRERow As TBL_REP_INFOSTRANSITAIRERow = CType(Me.NewRow,TBL_REP_INFOSTRANSITAIRERow)
            Dim columnValuesArray() As Object = New Object() {ID, IDDOCPARENT, IDTIERS_TRANSITAIRE, NOMSITE, ADRESSE1, ADRESSE2, ADRESSE3, ZC, VILLE, ETAT, IDPAYS, TEL, FAX, MAIL, Column1, _DATE, PAYS, COMPTE}
            rowTBL_REP_INFOSTRANSITAIRERow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_REP_INFOSTRANSITAIRERow)
            Return rowTBL_REP_INFOSTRANSITAIRERow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_REP_INFOSTRANSITAIREDataTable = CType(MyBase.Clone,TBL_REP_INFOSTRANSITAIREDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_REP_INFOSTRANSITAIREDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnIDDOCPARENT = MyBase.Columns("IDDOCPARENT")
            Me.columnIDTIERS_TRANSITAIRE = MyBase.Columns("IDTIERS_TRANSITAIRE")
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
            Me.columnColumn1 = MyBase.Columns("Column1")
            Me.columnDATE = MyBase.Columns("DATE")
            Me.columnPAYS = MyBase.Columns("PAYS")
            Me.columnCOMPTE = MyBase.Columns("COMPTE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnIDDOCPARENT = New Global.System.Data.DataColumn("IDDOCPARENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDOCPARENT)
            Me.columnIDTIERS_TRANSITAIRE = New Global.System.Data.DataColumn("IDTIERS_TRANSITAIRE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDTIERS_TRANSITAIRE)
            Me.columnNOMSITE = New Global.System.Data.DataColumn("NOMSITE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMSITE)
            Me.columnADRESSE1 = New Global.System.Data.DataColumn("ADRESSE1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRESSE1)
            Me.columnADRESSE2 = New Global.System.Data.DataColumn("ADRESSE2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRESSE2)
            Me.columnADRESSE3 = New Global.System.Data.DataColumn("ADRESSE3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnADRESSE3)
            Me.columnZC = New Global.System.Data.DataColumn("ZC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZC)
            Me.columnVILLE = New Global.System.Data.DataColumn("VILLE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVILLE)
            Me.columnETAT = New Global.System.Data.DataColumn("ETAT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnETAT)
            Me.columnIDPAYS = New Global.System.Data.DataColumn("IDPAYS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDPAYS)
            Me.columnTEL = New Global.System.Data.DataColumn("TEL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTEL)
            Me.columnFAX = New Global.System.Data.DataColumn("FAX", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFAX)
            Me.columnMAIL = New Global.System.Data.DataColumn("MAIL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMAIL)
            Me.columnColumn1 = New Global.System.Data.DataColumn("Column1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumn1)
            Me.columnDATE = New Global.System.Data.DataColumn("DATE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            Me.columnDATE.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "DATEColumn")
            Me.columnDATE.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnDATE")
            Me.columnDATE.ExtendedProperties.Add("Generator_UserColumnName", "DATE")
            MyBase.Columns.Add(Me.columnDATE)
            Me.columnPAYS = New Global.System.Data.DataColumn("PAYS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPAYS)
            Me.columnCOMPTE = New Global.System.Data.DataColumn("COMPTE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMPTE)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_REP_INFOSTRANSITAIRERow() As TBL_REP_INFOSTRANSITAIRERow
            Return CType(Me.NewRow,TBL_REP_INFOSTRANSITAIRERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_REP_INFOSTRANSITAIRERow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_REP_INFOSTRANSITAIRERow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TBL_REP_INFOSTRANSITAIRERowChanged(Me, New TBL_REP_INFOSTRANSITAIRERowChangeEvent(CType(e.Row,TBL_REP_INFOSTRANSITAIRERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TBL_REP_INFOSTRANSITAIRERowChanging(Me, New TBL_REP_INFOSTRANSITAIRERowChangeEvent(CType(e.Row,TBL_REP_INFOSTRANSITAIRERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TBL_REP_INFOSTRANSITAIRERowDeleted(Me, New TBL_REP_INFOSTRANSITAIRERowChangeEvent(CType(e.Row,TBL_REP_INFOSTRANSITAIRERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TBL_REP_INFOSTRANSITAIRERowDeleting(Me, New TBL_REP_INFOSTRANSITAIRERowChangeEvent(CType(e.Row,TBL_REP_INFOSTRANSITAIRERow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_REP_INFOSTRANSITAIRERow(ByVal row As TBL_REP_INFOSTRANSITAIRERow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
