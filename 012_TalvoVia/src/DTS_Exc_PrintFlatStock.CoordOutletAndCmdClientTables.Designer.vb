Option Strict Off
Option Explicit On

Partial Public Class DTS_Exc_PrintFlatStock
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TBL_VCOORD_OUTLET_FOR_PRINTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_VCOORD_OUTLET_FOR_PRINTRow(ByVal code As String, ByVal nom As String, ByVal VAT As String, ByVal REG As String, ByVal adresse1 As String, ByVal SIRET As String, ByVal APE As String, ByVal adresse2 As String, ByVal adresse3 As String, ByVal zc As String, ByVal ville As String, ByVal etat As String, ByVal pays As String, ByVal tel As String, ByVal fax As String, ByVal mail As String, ByVal siteweb As String, ByVal CAPITAL As String) As TBL_VCOORD_OUTLET_FOR_PRINTRow
            Dim rowTBL_VCOORD_OUTLET_FOR_PRINTRow As TBL_VCOORD_OUTLET_FOR_PRINTRow = CType(Me.NewRow,TBL_VCOORD_OUTLET_FOR_PRINTRow)
            Dim columnValuesArray() As Object = New Object() {code, nom, VAT, REG, adresse1, SIRET, APE, adresse2, adresse3, zc, ville, etat, pays, tel, fax, mail, siteweb, CAPITAL}
            rowTBL_VCOORD_OUTLET_FOR_PRINTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_VCOORD_OUTLET_FOR_PRINTRow)
            Return rowTBL_VCOORD_OUTLET_FOR_PRINTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_VCOORD_OUTLET_FOR_PRINTDataTable = CType(MyBase.Clone,TBL_VCOORD_OUTLET_FOR_PRINTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_VCOORD_OUTLET_FOR_PRINTDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columncode = MyBase.Columns("code")
            Me.columnnom = MyBase.Columns("nom")
            Me.columnVAT = MyBase.Columns("VAT")
            Me.columnREG = MyBase.Columns("REG")
            Me.columnadresse1 = MyBase.Columns("adresse1")
            Me.columnSIRET = MyBase.Columns("SIRET")
            Me.columnAPE = MyBase.Columns("APE")
            Me.columnadresse2 = MyBase.Columns("adresse2")
            Me.columnadresse3 = MyBase.Columns("adresse3")
            Me.columnzc = MyBase.Columns("zc")
            Me.columnville = MyBase.Columns("ville")
            Me.columnetat = MyBase.Columns("etat")
            Me.columnpays = MyBase.Columns("pays")
            Me.columntel = MyBase.Columns("tel")
            Me.columnfax = MyBase.Columns("fax")
            Me.columnmail = MyBase.Columns("mail")
            Me.columnsiteweb = MyBase.Columns("siteweb")
            Me.columnCAPITAL = MyBase.Columns("CAPITAL")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columncode = New Global.System.Data.DataColumn("code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode)
            Me.columnnom = New Global.System.Data.DataColumn("nom", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom)
            Me.columnVAT = New Global.System.Data.DataColumn("VAT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVAT)
            Me.columnREG = New Global.System.Data.DataColumn("REG", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREG)
            Me.columnadresse1 = New Global.System.Data.DataColumn("adresse1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadresse1)
            Me.columnSIRET = New Global.System.Data.DataColumn("SIRET", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSIRET)
            Me.columnAPE = New Global.System.Data.DataColumn("APE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAPE)
            Me.columnadresse2 = New Global.System.Data.DataColumn("adresse2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadresse2)
            Me.columnadresse3 = New Global.System.Data.DataColumn("adresse3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadresse3)
            Me.columnzc = New Global.System.Data.DataColumn("zc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnzc)
            Me.columnville = New Global.System.Data.DataColumn("ville", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnville)
            Me.columnetat = New Global.System.Data.DataColumn("etat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnetat)
            Me.columnpays = New Global.System.Data.DataColumn("pays", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpays)
            Me.columntel = New Global.System.Data.DataColumn("tel", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntel)
            Me.columnfax = New Global.System.Data.DataColumn("fax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfax)
            Me.columnmail = New Global.System.Data.DataColumn("mail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmail)
            Me.columnsiteweb = New Global.System.Data.DataColumn("siteweb", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsiteweb)
            Me.columnCAPITAL = New Global.System.Data.DataColumn("CAPITAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCAPITAL)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_VCOORD_OUTLET_FOR_PRINTRow() As TBL_VCOORD_OUTLET_FOR_PRINTRow
            Return CType(Me.NewRow,TBL_VCOORD_OUTLET_FOR_PRINTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_VCOORD_OUTLET_FOR_PRINTRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_VCOORD_OUTLET_FOR_PRINTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_VCOORD_OUTLET_FOR_PRINTRowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_VCOORD_OUTLET_FOR_PRINTRowChanged(Me, New TBL_VCOORD_OUTLET_FOR_PRINTRowChangeEvent(CType(e.Row,TBL_VCOORD_OUTLET_FOR_PRINTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_VCOORD_OUTLET_FOR_PRINTRowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_VCOORD_OUTLET_FOR_PRINTRowChanging(Me, New TBL_VCOORD_OUTLET_FOR_PRINTRowChangeEvent(CType(e.Row,TBL_VCOORD_OUTLET_FOR_PRINTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_VCOORD_OUTLET_FOR_PRINTRowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_VCOORD_OUTLET_FOR_PRINTRowDeleted(Me, New TBL_VCOORD_OUTLET_FOR_PRINTRowChangeEvent(CType(e.Row,TBL_VCOORD_OUTLET_FOR_PRINTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_VCOORD_OUTLET_FOR_PRINTRowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_VCOORD_OUTLET_FOR_PRINTRowDeleting(Me, New TBL_VCOORD_OUTLET_FOR_PRINTRowChangeEvent(CType(e.Row,TBL_VCOORD_OUTLET_FOR_PRINTRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_VCOORD_OUTLET_FOR_PRINTRow(ByVal row As TBL_VCOORD_OUTLET_FOR_PRINTRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As DTS_Exc_PrintFlatStock = New DTS_Exc_PrintFlatStock
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "TBL_VCOORD_OUTLET_FOR_PRINTDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Partial Public Class TBL_EXC_CMDCLIENTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnIDCRITICITE As Global.System.Data.DataColumn
        
        Private columnIDTIERS_CUSTOMER As Global.System.Data.DataColumn
        
        Private columnIDOUTLET As Global.System.Data.DataColumn
        
        Private columnIDSTATUT As Global.System.Data.DataColumn
        
        Private columnIDNUMDOC As Global.System.Data.DataColumn
        
        Private columnIDMODEPAIEMENT As Global.System.Data.DataColumn
        
        Private columnIDDELAISPAIEMENT As Global.System.Data.DataColumn
        
        Private columnIDTVA As Global.System.Data.DataColumn
        
        Private columnIDCURRENCY As Global.System.Data.DataColumn
        
        Private columnIDBANETTE As Global.System.Data.DataColumn
        
        Private columnIDUSER_DOC As Global.System.Data.DataColumn
        
        Private columnIDUSER_STATUT As Global.System.Data.DataColumn
        
        Private columnIDEXCTYPE As Global.System.Data.DataColumn
        
        Private columnCOMMENT As Global.System.Data.DataColumn
        
        Private columnREFCUSTOMER As Global.System.Data.DataColumn
        
        Private columnDATECMD As Global.System.Data.DataColumn
        
        Private columnDATERECEPTIONCMD As Global.System.Data.DataColumn
        
        Private columnNUMDOC As Global.System.Data.DataColumn
        
        Private columnDSTOCUSTOMER As Global.System.Data.DataColumn
        
        Private columnDSTOFOUR As Global.System.Data.DataColumn
        
        Private columnCRITICITE As Global.System.Data.DataColumn
        
        Private columnSTATUT As Global.System.Data.DataColumn
        
        Private columnUSER_DOC As Global.System.Data.DataColumn
        
        Private columnUSER_STATUT As Global.System.Data.DataColumn
        
        Private columnBANETTE As Global.System.Data.DataColumn
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnIDFORMAT As Global.System.Data.DataColumn
        
        Private columnCUST_ACKNOWLEDGEMENT As Global.System.Data.DataColumn
        
        Private columnREPAIRTYPE As Global.System.Data.DataColumn
        
        Private columnCODE As Global.System.Data.DataColumn
        
        Private columnNOM As Global.System.Data.DataColumn
        
        Private columnDEVISE As Global.System.Data.DataColumn
        
        Private columnTITRE As Global.System.Data.DataColumn
        
        Private columnTVA As Global.System.Data.DataColumn
        
        Private columnTOTALHT As Global.System.Data.DataColumn
        
        Private columnTOTALTTC As Global.System.Data.DataColumn
        
        Private columnTVAVALUE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_EXC_CMDCLIENT"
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
        Public ReadOnly Property IDCRITICITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCRITICITE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDTIERS_CUSTOMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDTIERS_CUSTOMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDOUTLETColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDOUTLET
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDSTATUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDSTATUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDNUMDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDNUMDOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDMODEPAIEMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDMODEPAIEMENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDDELAISPAIEMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDELAISPAIEMENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDTVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDTVA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCURRENCYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCURRENCY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDBANETTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDBANETTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDUSER_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDUSER_DOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDUSER_STATUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDUSER_STATUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDEXCTYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDEXCTYPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COMMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMMENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REFCUSTOMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREFCUSTOMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATECMDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATECMD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATERECEPTIONCMDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATERECEPTIONCMD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUMDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMDOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DSTOCUSTOMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDSTOCUSTOMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DSTOFOURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDSTOFOUR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CRITICITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCRITICITE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property STATUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTATUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property USER_DOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSER_DOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property USER_STATUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSER_STATUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BANETTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBANETTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDFORMATColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDFORMAT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CUST_ACKNOWLEDGEMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCUST_ACKNOWLEDGEMENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REPAIRTYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREPAIRTYPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CODEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCODE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DEVISEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDEVISE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TITREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTITRE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TVAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTVA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALHTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALHT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALTTCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALTTC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TVAVALUEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTVAVALUE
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_EXC_CMDCLIENTRow
            Get
                Return CType(Me.Rows(index),TBL_EXC_CMDCLIENTRow)
            End Get
        End Property
        
        Public Event TBL_EXC_CMDCLIENTRowChanging As TBL_EXC_CMDCLIENTRowChangeEventHandler
        
        Public Event TBL_EXC_CMDCLIENTRowChanged As TBL_EXC_CMDCLIENTRowChangeEventHandler
        
        Public Event TBL_EXC_CMDCLIENTRowDeleting As TBL_EXC_CMDCLIENTRowChangeEventHandler
        
        Public Event TBL_EXC_CMDCLIENTRowDeleted As TBL_EXC_CMDCLIENTRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_EXC_CMDCLIENTRow(ByVal row As TBL_EXC_CMDCLIENTRow)
            Me.Rows.Add(row)
        End Sub
        
    End Class
    
End Class
