Partial Public Class DTS_Exc_PrintEO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TBLDataTable
        Inherits Global.System.Data.DataTable
        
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
            attribute2.FixedValue = "TBLDataTable"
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
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class TBL_EXC_CMDFOURDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnNUMDOC As Global.System.Data.DataColumn
        
        Private columnIDCRITICITE As Global.System.Data.DataColumn
        
        Private columnIDTIERS_FOUR As Global.System.Data.DataColumn
        
        Private columnIDSITE As Global.System.Data.DataColumn
        
        Private columnIDSTATUT As Global.System.Data.DataColumn
        
        Private columnIDNUMDOC As Global.System.Data.DataColumn
        
        Private columnIDMODEPAIEMENT As Global.System.Data.DataColumn
        
        Private columnIDDELAISPAIEMENT As Global.System.Data.DataColumn
        
        Private columnIDTVA As Global.System.Data.DataColumn
        
        Private columnIDDEVISE As Global.System.Data.DataColumn
        
        Private columnCOMMENT As Global.System.Data.DataColumn
        
        Private columnREFFOUR As Global.System.Data.DataColumn
        
        Private columnDATECMD As Global.System.Data.DataColumn
        
        Private columnDATELIMITE As Global.System.Data.DataColumn
        
        Private columnDATEECHEANCE As Global.System.Data.DataColumn
        
        Private columnIDUSER_DOC As Global.System.Data.DataColumn
        
        Private columnIDUSER_STATUT As Global.System.Data.DataColumn
        
        Private columnDSTOCUSTOMER As Global.System.Data.DataColumn
        
        Private columnIDEXC_CMDCLIENT As Global.System.Data.DataColumn
        
        Private columnuser_doc As Global.System.Data.DataColumn
        
        Private columnuser_statut As Global.System.Data.DataColumn
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnIDFORMAT As Global.System.Data.DataColumn
        
        Private columnCRITICITE As Global.System.Data.DataColumn
        
        Private columnSTATUT As Global.System.Data.DataColumn
        
        Private columnCODE As Global.System.Data.DataColumn
        
        Private columnNOM As Global.System.Data.DataColumn
        
        Private columnTITRE As Global.System.Data.DataColumn
        
        Private columnTOTALHT As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_EXC_CMDFOUR"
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
        Public ReadOnly Property IDCRITICITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCRITICITE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDTIERS_FOURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDTIERS_FOUR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDSITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDSITE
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
        Public ReadOnly Property IDDEVISEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDEVISE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property COMMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMMENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REFFOURColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREFFOUR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATECMDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATECMD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATELIMITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATELIMITE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATEECHEANCEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATEECHEANCE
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
        Public ReadOnly Property DSTOCUSTOMERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDSTOCUSTOMER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDEXC_CMDCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDEXC_CMDCLIENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property user_docColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnuser_doc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property user_statutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnuser_statut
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
        Public ReadOnly Property TITREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTITRE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TOTALHTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTOTALHT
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_EXC_CMDFOURRow
            Get
                Return CType(Me.Rows(index),TBL_EXC_CMDFOURRow)
            End Get
        End Property
        
        Public Event TBL_EXC_CMDFOURRowChanging As TBL_EXC_CMDFOURRowChangeEventHandler
        
        Public Event TBL_EXC_CMDFOURRowChanged As TBL_EXC_CMDFOURRowChangeEventHandler
        
        Public Event TBL_EXC_CMDFOURRowDeleting As TBL_EXC_CMDFOURRowChangeEventHandler
        
        Public Event TBL_EXC_CMDFOURRowDeleted As TBL_EXC_CMDFOURRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_EXC_CMDFOURRow(ByVal row As TBL_EXC_CMDFOURRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_EXC_CMDFOURRow( _
                    ByVal NUMDOC As String,  _
                    ByVal IDCRITICITE As Integer,  _
                    ByVal IDTIERS_FOUR As Integer,  _
                    ByVal IDSITE As Integer,  _
                    ByVal IDSTATUT As Integer,  _
                    ByVal IDNUMDOC As Integer,  _
                    ByVal IDMODEPAIEMENT As Integer,  _
                    ByVal IDDELAISPAIEMENT As Integer,  _
                    ByVal IDTVA As Integer,  _
                    ByVal IDDEVISE As Integer,  _
                    ByVal COMMENT As String,  _
                    ByVal REFFOUR As String,  _
                    ByVal DATECMD As Date,  _
                    ByVal DATELIMITE As Date,  _
                    ByVal DATEECHEANCE As Date,  _
                    ByVal IDUSER_DOC As Integer,  _
                    ByVal IDUSER_STATUT As Integer,  _
                    ByVal DSTOCUSTOMER As Boolean,  _
                    ByVal IDEXC_CMDCLIENT As Integer,  _
                    ByVal user_doc As String,  _
                    ByVal user_statut As String,  _
                    ByVal ID As Integer,  _
                    ByVal IDFORMAT As Integer,  _
                    ByVal CRITICITE As String,  _
                    ByVal STATUT As String,  _
                    ByVal CODE As String,  _
                    ByVal NOM As String,  _
                    ByVal TITRE As String,  _
                    ByVal TOTALHT As Decimal) As TBL_EXC_CMDFOURRow
            Dim rowTBL_EXC_CMDFOURRow As TBL_EXC_CMDFOURRow = CType(Me.NewRow,TBL_EXC_CMDFOURRow)
            Dim columnValuesArray() As Object = New Object() {NUMDOC, IDCRITICITE, IDTIERS_FOUR, IDSITE, IDSTATUT, IDNUMDOC, IDMODEPAIEMENT, IDDELAISPAIEMENT, IDTVA, IDDEVISE, COMMENT, REFFOUR, DATECMD, DATELIMITE, DATEECHEANCE, IDUSER_DOC, IDUSER_STATUT, DSTOCUSTOMER, IDEXC_CMDCLIENT, user_doc, user_statut, ID, IDFORMAT, CRITICITE, STATUT, CODE, NOM, TITRE, TOTALHT}
            rowTBL_EXC_CMDFOURRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_EXC_CMDFOURRow)
            Return rowTBL_EXC_CMDFOURRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_EXC_CMDFOURDataTable = CType(MyBase.Clone,TBL_EXC_CMDFOURDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_EXC_CMDFOURDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNUMDOC = MyBase.Columns("NUMDOC")
            Me.columnIDCRITICITE = MyBase.Columns("IDCRITICITE")
            Me.columnIDTIERS_FOUR = MyBase.Columns("IDTIERS_FOUR")
            Me.columnIDSITE = MyBase.Columns("IDSITE")
            Me.columnIDSTATUT = MyBase.Columns("IDSTATUT")
            Me.columnIDNUMDOC = MyBase.Columns("IDNUMDOC")
            Me.columnIDMODEPAIEMENT = MyBase.Columns("IDMODEPAIEMENT")
            Me.columnIDDELAISPAIEMENT = MyBase.Columns("IDDELAISPAIEMENT")
            Me.columnIDTVA = MyBase.Columns("IDTVA")
            Me.columnIDDEVISE = MyBase.Columns("IDDEVISE")
            Me.columnCOMMENT = MyBase.Columns("COMMENT")
            Me.columnREFFOUR = MyBase.Columns("REFFOUR")
            Me.columnDATECMD = MyBase.Columns("DATECMD")
            Me.columnDATELIMITE = MyBase.Columns("DATELIMITE")
            Me.columnDATEECHEANCE = MyBase.Columns("DATEECHEANCE")
            Me.columnIDUSER_DOC = MyBase.Columns("IDUSER_DOC")
            Me.columnIDUSER_STATUT = MyBase.Columns("IDUSER_STATUT")
            Me.columnDSTOCUSTOMER = MyBase.Columns("DSTOCUSTOMER")
            Me.columnIDEXC_CMDCLIENT = MyBase.Columns("IDEXC_CMDCLIENT")
            Me.columnuser_doc = MyBase.Columns("user_doc")
            Me.columnuser_statut = MyBase.Columns("user_statut")
            Me.columnID = MyBase.Columns("ID")
            Me.columnIDFORMAT = MyBase.Columns("IDFORMAT")
            Me.columnCRITICITE = MyBase.Columns("CRITICITE")
            Me.columnSTATUT = MyBase.Columns("STATUT")
            Me.columnCODE = MyBase.Columns("CODE")
            Me.columnNOM = MyBase.Columns("NOM")
            Me.columnTITRE = MyBase.Columns("TITRE")
            Me.columnTOTALHT = MyBase.Columns("TOTALHT")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNUMDOC = New Global.System.Data.DataColumn("NUMDOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMDOC)
            Me.columnIDCRITICITE = New Global.System.Data.DataColumn("IDCRITICITE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCRITICITE)
            Me.columnIDTIERS_FOUR = New Global.System.Data.DataColumn("IDTIERS_FOUR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDTIERS_FOUR)
            Me.columnIDSITE = New Global.System.Data.DataColumn("IDSITE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDSITE)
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
            Me.columnIDDEVISE = New Global.System.Data.DataColumn("IDDEVISE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDEVISE)
            Me.columnCOMMENT = New Global.System.Data.DataColumn("COMMENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMMENT)
            Me.columnREFFOUR = New Global.System.Data.DataColumn("REFFOUR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREFFOUR)
            Me.columnDATECMD = New Global.System.Data.DataColumn("DATECMD", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATECMD)
            Me.columnDATELIMITE = New Global.System.Data.DataColumn("DATELIMITE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATELIMITE)
            Me.columnDATEECHEANCE = New Global.System.Data.DataColumn("DATEECHEANCE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATEECHEANCE)
            Me.columnIDUSER_DOC = New Global.System.Data.DataColumn("IDUSER_DOC", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDUSER_DOC)
            Me.columnIDUSER_STATUT = New Global.System.Data.DataColumn("IDUSER_STATUT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDUSER_STATUT)
            Me.columnDSTOCUSTOMER = New Global.System.Data.DataColumn("DSTOCUSTOMER", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDSTOCUSTOMER)
            Me.columnIDEXC_CMDCLIENT = New Global.System.Data.DataColumn("IDEXC_CMDCLIENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDEXC_CMDCLIENT)
            Me.columnuser_doc = New Global.System.Data.DataColumn("user_doc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnuser_doc)
            Me.columnuser_statut = New Global.System.Data.DataColumn("user_statut", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnuser_statut)
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnIDFORMAT = New Global.System.Data.DataColumn("IDFORMAT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDFORMAT)
            Me.columnCRITICITE = New Global.System.Data.DataColumn("CRITICITE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCRITICITE)
            Me.columnSTATUT = New Global.System.Data.DataColumn("STATUT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSTATUT)
            Me.columnCODE = New Global.System.Data.DataColumn("CODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCODE)
            Me.columnNOM = New Global.System.Data.DataColumn("NOM", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOM)
            Me.columnTITRE = New Global.System.Data.DataColumn("TITRE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTITRE)
            Me.columnTOTALHT = New Global.System.Data.DataColumn("TOTALHT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALHT)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_EXC_CMDFOURRow() As TBL_EXC_CMDFOURRow
            Return CType(Me.NewRow,TBL_EXC_CMDFOURRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_EXC_CMDFOURRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_EXC_CMDFOURRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_EXC_CMDFOURRowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_CMDFOURRowChanged(Me, New TBL_EXC_CMDFOURRowChangeEvent(CType(e.Row,TBL_EXC_CMDFOURRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_EXC_CMDFOURRowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_CMDFOURRowChanging(Me, New TBL_EXC_CMDFOURRowChangeEvent(CType(e.Row,TBL_EXC_CMDFOURRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_EXC_CMDFOURRowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_CMDFOURRowDeleted(Me, New TBL_EXC_CMDFOURRowChangeEvent(CType(e.Row,TBL_EXC_CMDFOURRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_EXC_CMDFOURRowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_CMDFOURRowDeleting(Me, New TBL_EXC_CMDFOURRowChangeEvent(CType(e.Row,TBL_EXC_CMDFOURRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_EXC_CMDFOURRow(ByVal row As TBL_EXC_CMDFOURRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
