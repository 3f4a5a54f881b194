Option Strict Off
Option Explicit On

Partial Public Class DTS_Rep_PrintRO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TBL_REP_LGNCMDFOURDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_REP_LGNCMDFOURRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_REP_LGNCMDFOURRowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_REP_LGNCMDFOURRowDeleted(Me, New TBL_REP_LGNCMDFOURRowChangeEvent(CType(e.Row,TBL_REP_LGNCMDFOURRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_REP_LGNCMDFOURRowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_REP_LGNCMDFOURRowDeleting(Me, New TBL_REP_LGNCMDFOURRowChangeEvent(CType(e.Row,TBL_REP_LGNCMDFOURRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_REP_LGNCMDFOURRow(ByVal row As TBL_REP_LGNCMDFOURRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As DTS_Rep_PrintRO = New DTS_Rep_PrintRO()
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
    Partial Public Class TBL_REP_CMDFOURDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_REP_CMDFOURRow)
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnNUMDOC As Global.System.Data.DataColumn
        
        Private columnIDCRITICITE As Global.System.Data.DataColumn
        
        Private columnIDTIERS_REPAIRSHOP As Global.System.Data.DataColumn
        
        Private columnIDSITE As Global.System.Data.DataColumn
        
        Private columnIDSTATUT As Global.System.Data.DataColumn
        
        Private columnIDNUMDOC As Global.System.Data.DataColumn
        
        Private columnIDMODEPAIEMENT As Global.System.Data.DataColumn
        
        Private columnIDDELAISPAIEMENT As Global.System.Data.DataColumn
        
        Private columnIDTVA As Global.System.Data.DataColumn
        
        Private columnIDDEVISE As Global.System.Data.DataColumn
        
        Private columnCOMMENTAIRE As Global.System.Data.DataColumn
        
        Private columnREFREPAIRSHOP As Global.System.Data.DataColumn
        
        Private columnACCUSERECE As Global.System.Data.DataColumn
        
        Private columnDATEACCRECE As Global.System.Data.DataColumn
        
        Private columnDATECMD As Global.System.Data.DataColumn
        
        Private columnDATELIMITE As Global.System.Data.DataColumn
        
        Private columnDATEECHEANCE As Global.System.Data.DataColumn
        
        Private columnDATECLOTURE As Global.System.Data.DataColumn
        
        Private columnIDUSER_DOC As Global.System.Data.DataColumn
        
        Private columnIDUSER_STATUT As Global.System.Data.DataColumn
        
        Private columnUSER As Global.System.Data.DataColumn
        
        Private columnDATE As Global.System.Data.DataColumn
        
        Private columnuser_doc As Global.System.Data.DataColumn
        
        Private columnuser_statut As Global.System.Data.DataColumn
        
        Private columnIDFORMAT As Global.System.Data.DataColumn
        
        Private columnIDREP_CMDCLIENT As Global.System.Data.DataColumn
        
        Private columnSTATUT As Global.System.Data.DataColumn
        
        Private columnIDCHOIXCLIENT As Global.System.Data.DataColumn
        
        Private columnTEARDOWNREPORT As Global.System.Data.DataColumn
        
        Private columnDSToCustomer As Global.System.Data.DataColumn
        
        Private columnCRITICITE As Global.System.Data.DataColumn
        
        Private columnUser_statut_mail As Global.System.Data.DataColumn
        
        Private columnCODE As Global.System.Data.DataColumn
        
        Private columnNOM As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_REP_CMDFOUR"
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
        Public ReadOnly Property IDTIERS_REPAIRSHOPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDTIERS_REPAIRSHOP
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
        Public ReadOnly Property COMMENTAIREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMMENTAIRE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REFREPAIRSHOPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREFREPAIRSHOP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ACCUSERECEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnACCUSERECE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATEACCRECEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATEACCRECE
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
        Public ReadOnly Property DATECLOTUREColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATECLOTURE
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
        Public ReadOnly Property USERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUSER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDATE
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
        Public ReadOnly Property IDFORMATColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDFORMAT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDREP_CMDCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDREP_CMDCLIENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property STATUTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSTATUT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDCHOIXCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCHOIXCLIENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TEARDOWNREPORTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTEARDOWNREPORT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DSToCustomerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDSToCustomer
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CRITICITEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCRITICITE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property User_statut_mailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUser_statut_mail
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_REP_CMDFOURRow
            Get
                Return CType(Me.Rows(index),TBL_REP_CMDFOURRow)
            End Get
        End Property
        
        Public Event TBL_REP_CMDFOURRowChanging As TBL_REP_CMDFOURRowChangeEventHandler
        
        Public Event TBL_REP_CMDFOURRowChanged As TBL_REP_CMDFOURRowChangeEventHandler
        
        Public Event TBL_REP_CMDFOURRowDeleting As TBL_REP_CMDFOURRowChangeEventHandler
        
        Public Event TBL_REP_CMDFOURRowDeleted As TBL_REP_CMDFOURRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_REP_CMDFOURRow(ByVal row As TBL_REP_CMDFOURRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_REP_CMDFOURRow( _
                    ByVal ID As Integer,  _
                    ByVal NUMDOC As String,  _
                    ByVal IDCRITICITE As Integer,  _
                    ByVal IDTIERS_REPAIRSHOP As Integer,  _
                    ByVal IDSITE As Integer,  _
                    ByVal IDSTATUT As Integer,  _
                    ByVal IDNUMDOC As Integer,  _
                    ByVal IDMODEPAIEMENT As Integer,  _
                    ByVal IDDELAISPAIEMENT As Integer,  _
                    ByVal IDTVA As Integer,  _
                    ByVal IDDEVISE As Integer,  _
                    ByVal COMMENTAIRE As String,  _
                    ByVal REFREPAIRSHOP As String,  _
                    ByVal ACCUSERECE As Boolean,  _
                    ByVal DATEACCRECE As Date,  _
                    ByVal DATECMD As Date,  _
                    ByVal DATELIMITE As Date,  _
                    ByVal DATEECHEANCE As Date,  _
                    ByVal DATECLOTURE As Date,  _
                    ByVal IDUSER_DOC As Integer,  _
                    ByVal IDUSER_STATUT As Integer,  _
                    ByVal USER As String,  _
                    ByVal _DATE As Date,  _
                    ByVal user_doc As String,  _
                    ByVal user_statut As String,  _
                    ByVal IDFORMAT As String,  _
                    ByVal IDREP_CMDCLIENT As Integer,  _
                    ByVal STATUT As String,  _
                    ByVal IDCHOIXCLIENT As Integer,  _
                    ByVal TEARDOWNREPORT As String,  _
                    ByVal DSToCustomer As Boolean,  _
                    ByVal CRITICITE As String,  _
                    ByVal User_statut_mail As String,  _
                    ByVal CODE As String,  _
                    ByVal NOM As String) As TBL_REP_CMDFOURRow
            Dim rowTBL_REP_CMDFOURRow As TBL_REP_CMDFOURRow = CType(Me.NewRow,TBL_REP_CMDFOURRow)
            Dim columnValuesArray() As Object = New Object() {ID, NUMDOC, IDCRITICITE, IDTIERS_REPAIRSHOP, IDSITE, IDSTATUT, IDNUMDOC, IDMODEPAIEMENT, IDDELAISPAIEMENT, IDTVA, IDDEVISE, COMMENTAIRE, REFREPAIRSHOP, ACCUSERECE, DATEACCRECE, DATECMD, DATELIMITE, DATEECHEANCE, DATECLOTURE, IDUSER_DOC, IDUSER_STATUT, USER, _DATE, user_doc, user_statut, IDFORMAT, IDREP_CMDCLIENT, STATUT, IDCHOIXCLIENT, TEARDOWNREPORT, DSToCustomer, CRITICITE, User_statut_mail, CODE, NOM}
            rowTBL_REP_CMDFOURRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_REP_CMDFOURRow)
            Return rowTBL_REP_CMDFOURRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_REP_CMDFOURDataTable = CType(MyBase.Clone,TBL_REP_CMDFOURDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_REP_CMDFOURDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnNUMDOC = MyBase.Columns("NUMDOC")
            Me.columnIDCRITICITE = MyBase.Columns("IDCRITICITE")
            Me.columnIDTIERS_REPAIRSHOP = MyBase.Columns("IDTIERS_REPAIRSHOP")
            Me.columnIDSITE = MyBase.Columns("IDSITE")
            Me.columnIDSTATUT = MyBase.Columns("IDSTATUT")
            Me.columnIDNUMDOC = MyBase.Columns("IDNUMDOC")
            Me.columnIDMODEPAIEMENT = MyBase.Columns("IDMODEPAIEMENT")
            Me.columnIDDELAISPAIEMENT = MyBase.Columns("IDDELAISPAIEMENT")
            Me.columnIDTVA = MyBase.Columns("IDTVA")
            Me.columnIDDEVISE = MyBase.Columns("IDDEVISE")
            Me.columnCOMMENTAIRE = MyBase.Columns("COMMENTAIRE")
            Me.columnREFREPAIRSHOP = MyBase.Columns("REFREPAIRSHOP")
            Me.columnACCUSERECE = MyBase.Columns("ACCUSERECE")
            Me.columnDATEACCRECE = MyBase.Columns("DATEACCRECE")
            Me.columnDATECMD = MyBase.Columns("DATECMD")
            Me.columnDATELIMITE = MyBase.Columns("DATELIMITE")
            Me.columnDATEECHEANCE = MyBase.Columns("DATEECHEANCE")
            Me.columnDATECLOTURE = MyBase.Columns("DATECLOTURE")
            Me.columnIDUSER_DOC = MyBase.Columns("IDUSER_DOC")
            Me.columnIDUSER_STATUT = MyBase.Columns("IDUSER_STATUT")
            Me.columnUSER = MyBase.Columns("USER")
            Me.columnDATE = MyBase.Columns("DATE")
            Me.columnuser_doc = MyBase.Columns("user_doc")
            Me.columnuser_statut = MyBase.Columns("user_statut")
            Me.columnIDFORMAT = MyBase.Columns("IDFORMAT")
            Me.columnIDREP_CMDCLIENT = MyBase.Columns("IDREP_CMDCLIENT")
            Me.columnSTATUT = MyBase.Columns("STATUT")
            Me.columnIDCHOIXCLIENT = MyBase.Columns("IDCHOIXCLIENT")
            Me.columnTEARDOWNREPORT = MyBase.Columns("TEARDOWNREPORT")
            Me.columnDSToCustomer = MyBase.Columns("DSToCustomer")
            Me.columnCRITICITE = MyBase.Columns("CRITICITE")
            Me.columnUser_statut_mail = MyBase.Columns("User_statut_mail")
            Me.columnCODE = MyBase.Columns("CODE")
            Me.columnNOM = MyBase.Columns("NOM")
        End Sub
        
    End Class
    
End Class
