Partial Public Class DTS_Exc_PrintFlatStock
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TBL_EXC_CMDCLIENTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_EXC_CMDCLIENTRow(ByVal IDCRITICITE As Integer, ByVal IDTIERS_CUSTOMER As Integer, ByVal IDOUTLET As Integer, ByVal IDSTATUT As Integer, ByVal IDNUMDOC As Integer, ByVal IDMODEPAIEMENT As Integer, ByVal IDDELAISPAIEMENT As Integer, ByVal IDTVA As Integer, ByVal IDCURRENCY As Integer, ByVal IDBANETTE As Integer, ByVal IDUSER_DOC As Integer, ByVal IDUSER_STATUT As Integer, ByVal IDEXCTYPE As Integer, ByVal COMMENT As String, ByVal REFCUSTOMER As String, ByVal DATECMD As Date, ByVal DATERECEPTIONCMD As Date, ByVal NUMDOC As String, ByVal DSTOCUSTOMER As Boolean, ByVal DSTOFOUR As Boolean, ByVal CRITICITE As String, ByVal STATUT As String, ByVal USER_DOC As String, ByVal USER_STATUT As String, ByVal BANETTE As String, ByVal ID As Integer, ByVal IDFORMAT As Integer, ByVal CUST_ACKNOWLEDGEMENT As String, ByVal REPAIRTYPE As String, ByVal CODE As String, ByVal NOM As String, ByVal DEVISE As String, ByVal TITRE As String, ByVal TVA As String, ByVal TOTALHT As Decimal, ByVal TOTALTTC As Decimal, ByVal TVAVALUE As Decimal) As TBL_EXC_CMDCLIENTRow
            Dim rowTBL_EXC_CMDCLIENTRow As TBL_EXC_CMDCLIENTRow = CType(Me.NewRow,TBL_EXC_CMDCLIENTRow)
            Dim columnValuesArray() As Object = New Object() {IDCRITICITE, IDTIERS_CUSTOMER, IDOUTLET, IDSTATUT, IDNUMDOC, IDMODEPAIEMENT, IDDELAISPAIEMENT, IDTVA, IDCURRENCY, IDBANETTE, IDUSER_DOC, IDUSER_STATUT, IDEXCTYPE, COMMENT, REFCUSTOMER, DATECMD, DATERECEPTIONCMD, NUMDOC, DSTOCUSTOMER, DSTOFOUR, CRITICITE, STATUT, USER_DOC, USER_STATUT, BANETTE, ID, IDFORMAT, CUST_ACKNOWLEDGEMENT, REPAIRTYPE, CODE, NOM, DEVISE, TITRE, TVA, TOTALHT, TOTALTTC, TVAVALUE}
            rowTBL_EXC_CMDCLIENTRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_EXC_CMDCLIENTRow)
            Return rowTBL_EXC_CMDCLIENTRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_EXC_CMDCLIENTDataTable = CType(MyBase.Clone,TBL_EXC_CMDCLIENTDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_EXC_CMDCLIENTDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIDCRITICITE = MyBase.Columns("IDCRITICITE")
            Me.columnIDTIERS_CUSTOMER = MyBase.Columns("IDTIERS_CUSTOMER")
            Me.columnIDOUTLET = MyBase.Columns("IDOUTLET")
            Me.columnIDSTATUT = MyBase.Columns("IDSTATUT")
            Me.columnIDNUMDOC = MyBase.Columns("IDNUMDOC")
            Me.columnIDMODEPAIEMENT = MyBase.Columns("IDMODEPAIEMENT")
            Me.columnIDDELAISPAIEMENT = MyBase.Columns("IDDELAISPAIEMENT")
            Me.columnIDTVA = MyBase.Columns("IDTVA")
            Me.columnIDCURRENCY = MyBase.Columns("IDCURRENCY")
            Me.columnIDBANETTE = MyBase.Columns("IDBANETTE")
            Me.columnIDUSER_DOC = MyBase.Columns("IDUSER_DOC")
            Me.columnIDUSER_STATUT = MyBase.Columns("IDUSER_STATUT")
            Me.columnIDEXCTYPE = MyBase.Columns("IDEXCTYPE")
            Me.columnCOMMENT = MyBase.Columns("COMMENT")
            Me.columnREFCUSTOMER = MyBase.Columns("REFCUSTOMER")
            Me.columnDATECMD = MyBase.Columns("DATECMD")
            Me.columnDATERECEPTIONCMD = MyBase.Columns("DATERECEPTIONCMD")
            Me.columnNUMDOC = MyBase.Columns("NUMDOC")
            Me.columnDSTOCUSTOMER = MyBase.Columns("DSTOCUSTOMER")
            Me.columnDSTOFOUR = MyBase.Columns("DSTOFOUR")
            Me.columnCRITICITE = MyBase.Columns("CRITICITE")
            Me.columnSTATUT = MyBase.Columns("STATUT")
            Me.columnUSER_DOC = MyBase.Columns("USER_DOC")
            Me.columnUSER_STATUT = MyBase.Columns("USER_STATUT")
            Me.columnBANETTE = MyBase.Columns("BANETTE")
            Me.columnID = MyBase.Columns("ID")
            Me.columnIDFORMAT = MyBase.Columns("IDFORMAT")
            Me.columnCUST_ACKNOWLEDGEMENT = MyBase.Columns("CUST_ACKNOWLEDGEMENT")
            Me.columnREPAIRTYPE = MyBase.Columns("REPAIRTYPE")
            Me.columnCODE = MyBase.Columns("CODE")
            Me.columnNOM = MyBase.Columns("NOM")
            Me.columnDEVISE = MyBase.Columns("DEVISE")
            Me.columnTITRE = MyBase.Columns("TITRE")
            Me.columnTVA = MyBase.Columns("TVA")
            Me.columnTOTALHT = MyBase.Columns("TOTALHT")
            Me.columnTOTALTTC = MyBase.Columns("TOTALTTC")
            Me.columnTVAVALUE = MyBase.Columns("TVAVALUE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIDCRITICITE = New Global.System.Data.DataColumn("IDCRITICITE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCRITICITE)
            Me.columnIDTIERS_CUSTOMER = New Global.System.Data.DataColumn("IDTIERS_CUSTOMER", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDTIERS_CUSTOMER)
            Me.columnIDOUTLET = New Global.System.Data.DataColumn("IDOUTLET", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDOUTLET)
            Me.columnIDSTATUT = New Global.System.Data.DataColumn("IDSTATUT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDSTATUT)
            Me.columnIDNUMDOC = New Global.System.Data.DataColumn("IDNUMDOC", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDNUMDOC)
            Me.columnIDMODEPAIEMENT = New Global.System.Data.DataColumn("IDMODEPAIEMENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDMODEPAIEMENT)
            Me.columnIDDELAISPAIEMENT = New Global.System.Data.DataColumn("IDDELAISPAIEMENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDELAISPAIEMENT)
            Me.columnIDTVA = New Global.System.Data.DataColumn("IDTVA", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDTVA)
            Me.columnIDCURRENCY = New Global.System.Data.DataColumn("IDCURRENCY", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCURRENCY)
            Me.columnIDBANETTE = New Global.System.Data.DataColumn("IDBANETTE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDBANETTE)
            Me.columnIDUSER_DOC = New Global.System.Data.DataColumn("IDUSER_DOC", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDUSER_DOC)
            Me.columnIDUSER_STATUT = New Global.System.Data.DataColumn("IDUSER_STATUT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDUSER_STATUT)
            Me.columnIDEXCTYPE = New Global.System.Data.DataColumn("IDEXCTYPE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDEXCTYPE)
            Me.columnCOMMENT = New Global.System.Data.DataColumn("COMMENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMMENT)
            Me.columnREFCUSTOMER = New Global.System.Data.DataColumn("REFCUSTOMER", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREFCUSTOMER)
            Me.columnDATECMD = New Global.System.Data.DataColumn("DATECMD", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATECMD)
            Me.columnDATERECEPTIONCMD = New Global.System.Data.DataColumn("DATERECEPTIONCMD", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATERECEPTIONCMD)
            Me.columnNUMDOC = New Global.System.Data.DataColumn("NUMDOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMDOC)
            Me.columnDSTOCUSTOMER = New Global.System.Data.DataColumn("DSTOCUSTOMER", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDSTOCUSTOMER)
            Me.columnDSTOFOUR = New Global.System.Data.DataColumn("DSTOFOUR", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDSTOFOUR)
            Me.columnCRITICITE = New Global.System.Data.DataColumn("CRITICITE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCRITICITE)
            Me.columnSTATUT = New Global.System.Data.DataColumn("STATUT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTATUT)
            Me.columnUSER_DOC = New Global.System.Data.DataColumn("USER_DOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSER_DOC)
            Me.columnUSER_STATUT = New Global.System.Data.DataColumn("USER_STATUT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSER_STATUT)
            Me.columnBANETTE = New Global.System.Data.DataColumn("BANETTE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBANETTE)
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnIDFORMAT = New Global.System.Data.DataColumn("IDFORMAT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDFORMAT)
            Me.columnCUST_ACKNOWLEDGEMENT = New Global.System.Data.DataColumn("CUST_ACKNOWLEDGEMENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCUST_ACKNOWLEDGEMENT)
            Me.columnREPAIRTYPE = New Global.System.Data.DataColumn("REPAIRTYPE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREPAIRTYPE)
            Me.columnCODE = New Global.System.Data.DataColumn("CODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODE)
            Me.columnNOM = New Global.System.Data.DataColumn("NOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOM)
            Me.columnDEVISE = New Global.System.Data.DataColumn("DEVISE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDEVISE)
            Me.columnTITRE = New Global.System.Data.DataColumn("TITRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTITRE)
            Me.columnTVA = New Global.System.Data.DataColumn("TVA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTVA)
            Me.columnTOTALHT = New Global.System.Data.DataColumn("TOTALHT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALHT)
            Me.columnTOTALTTC = New Global.System.Data.DataColumn("TOTALTTC", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALTTC)
            Me.columnTVAVALUE = New Global.System.Data.DataColumn("TVAVALUE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTVAVALUE)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_EXC_CMDCLIENTRow() As TBL_EXC_CMDCLIENTRow
            Return CType(Me.NewRow,TBL_EXC_CMDCLIENTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_EXC_CMDCLIENTRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_EXC_CMDCLIENTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TBL_EXC_CMDCLIENTRowChanged(Me, New TBL_EXC_CMDCLIENTRowChangeEvent(CType(e.Row,TBL_EXC_CMDCLIENTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TBL_EXC_CMDCLIENTRowChanging(Me, New TBL_EXC_CMDCLIENTRowChangeEvent(CType(e.Row,TBL_EXC_CMDCLIENTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TBL_EXC_CMDCLIENTRowDeleted(Me, New TBL_EXC_CMDCLIENTRowChangeEvent(CType(e.Row,TBL_EXC_CMDCLIENTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TBL_EXC_CMDCLIENTRowDeleting(Me, New TBL_EXC_CMDCLIENTRowChangeEvent(CType(e.Row,TBL_EXC_CMDCLIENTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_EXC_CMDCLIENTRow(ByVal row As TBL_EXC_CMDCLIENTRow)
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
            attribute2.FixedValue = "TBL_EXC_CMDCLIENTDataTable"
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
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TBL_EXC_LGNCMDCLIENTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnIDREF As Global.System.Data.DataColumn
        
        Private columnIDDEVISEA As Global.System.Data.DataColumn
        
        Private columnIDDEVISEV As Global.System.Data.DataColumn
        
        Private columnIDINCOTERM As Global.System.Data.DataColumn
        
        Private columnIDTIERS_FOUR As Global.System.Data.DataColumn
        
        Private columnIDREPAIRTYPE As Global.System.Data.DataColumn
        
        Private columnPRIXUNITA As Global.System.Data.DataColumn
        
        Private columnPRIXUNITV As Global.System.Data.DataColumn
        
        Private columnCOMMENT As Global.System.Data.DataColumn
        
        Private columnDELAY As Global.System.Data.DataColumn
        
        Private columnSNATTENDU As Global.System.Data.DataColumn
        
        Private columnPN As Global.System.Data.DataColumn
        
        Private columnDESCRIPTION As Global.System.Data.DataColumn
        
        Private columnEXCHANGERATEDATE As Global.System.Data.DataColumn
        
        Private columnIDLGNE As Global.System.Data.DataColumn
        
        Private columnIDCOND As Global.System.Data.DataColumn
        
        Private columnCONDITION As Global.System.Data.DataColumn
        
        Private columnINCOTERM As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_EXC_LGNCMDCLIENT"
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
        Public ReadOnly Property IDREFColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDREF
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDDEVISEAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDEVISEA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDDEVISEVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDEVISEV
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDINCOTERMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDINCOTERM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDTIERS_FOURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDTIERS_FOUR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDREPAIRTYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDREPAIRTYPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRIXUNITAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIXUNITA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PRIXUNITVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIXUNITV
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COMMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMMENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DELAYColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDELAY
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SNATTENDUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSNATTENDU
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DESCRIPTIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPTION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EXCHANGERATEDATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEXCHANGERATEDATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDLGNEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDLGNE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCONDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCOND
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CONDITIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONDITION
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property INCOTERMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnINCOTERM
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_EXC_LGNCMDCLIENTRow
            Get
                Return CType(Me.Rows(index),TBL_EXC_LGNCMDCLIENTRow)
            End Get
        End Property
        
        Public Event TBL_EXC_LGNCMDCLIENTRowChanging As TBL_EXC_LGNCMDCLIENTRowChangeEventHandler
        
        Public Event TBL_EXC_LGNCMDCLIENTRowChanged As TBL_EXC_LGNCMDCLIENTRowChangeEventHandler
        
    End Class
    
End Class
