Option Strict Off
Option Explicit On

Partial Public Class DTS_Rep_PrintRO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TBL_REP_INFOSTRANSITAIREDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_REP_INFOSTRANSITAIRERow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_REP_INFOSTRANSITAIRERowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_REP_INFOSTRANSITAIRERowDeleted(Me, New TBL_REP_INFOSTRANSITAIRERowChangeEvent(CType(e.Row,TBL_REP_INFOSTRANSITAIRERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_REP_INFOSTRANSITAIRERowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_REP_INFOSTRANSITAIRERowDeleting(Me, New TBL_REP_INFOSTRANSITAIRERowChangeEvent(CType(e.Row,TBL_REP_INFOSTRANSITAIRERow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveTBL_REP_INFOSTRANSITAIRERow(ByVal row As TBL_REP_INFOSTRANSITAIRERow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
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
            attribute2.FixedValue = "TBL_REP_INFOSTRANSITAIREDataTable"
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
    Partial Public Class TBL_REP_LGNCMDFOURDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_REP_LGNCMDFOURRow)
        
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
        
        Private columnREPAIRTYPE As Global.System.Data.DataColumn
        
        Private columnREASONFORREMOVAL As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_REP_LGNCMDFOUR"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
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
        Public ReadOnly Property REPAIRTYPEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREPAIRTYPE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property REASONFORREMOVALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREASONFORREMOVAL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_REP_LGNCMDFOURRow
            Get
                Return CType(Me.Rows(index),TBL_REP_LGNCMDFOURRow)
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
                    ByVal ID As Integer,  _
                    ByVal IDDOCPARENT As Integer,  _
                    ByVal RANG As Integer,  _
                    ByVal IDREP_LGNCMDCLIENT As Integer,  _
                    ByVal IDREF As Integer,  _
                    ByVal IDCOND As Integer,  _
                    ByVal IDDEPOTRECE As Integer,  _
                    ByVal IDINCOTERM As Integer,  _
                    ByVal QTYTOREPAIR As Decimal,  _
                    ByVal PRIXUNIT As Decimal,  _
                    ByVal IDDEVISE As Integer,  _
                    ByVal DELAIS As Integer,  _
                    ByVal COMMENTAIRE As String,  _
                    ByVal Column1 As String,  _
                    ByVal _DATE As Date,  _
                    ByVal pn As String,  _
                    ByVal DESCRIPTION As String,  _
                    ByVal QTYENVOYE As Decimal,  _
                    ByVal IDREPAIRTYPE As Integer,  _
                    ByVal QTYRECEIVED As Integer,  _
                    ByVal EXCHANGERATEDATE As Date,  _
                    ByVal PRIXLABOR As Decimal,  _
                    ByVal PRIXSPARES As Decimal,  _
                    ByVal REPAIRTYPE As String,  _
                    ByVal REASONFORREMOVAL As String) As TBL_REP_LGNCMDFOURRow
            Dim rowTBL_REP_LGNCMDFOURRow As TBL_REP_LGNCMDFOURRow = CType(Me.NewRow,TBL_REP_LGNCMDFOURRow)
            Dim columnValuesArray() As Object = New Object() {ID, IDDOCPARENT, RANG, IDREP_LGNCMDCLIENT, IDREF, IDCOND, IDDEPOTRECE, IDINCOTERM, QTYTOREPAIR, PRIXUNIT, IDDEVISE, DELAIS, COMMENTAIRE, Column1, _DATE, pn, DESCRIPTION, QTYENVOYE, IDREPAIRTYPE, QTYRECEIVED, EXCHANGERATEDATE, PRIXLABOR, PRIXSPARES, REPAIRTYPE, REASONFORREMOVAL}
            rowTBL_REP_LGNCMDFOURRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_REP_LGNCMDFOURRow)
            Return rowTBL_REP_LGNCMDFOURRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_REP_LGNCMDFOURDataTable = CType(MyBase.Clone,TBL_REP_LGNCMDFOURDataTable)
            cln.InitVars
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
            Me.columnREPAIRTYPE = MyBase.Columns("REPAIRTYPE")
            Me.columnREASONFORREMOVAL = MyBase.Columns("REASONFORREMOVAL")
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
            Me.columnREPAIRTYPE = New Global.System.Data.DataColumn("REPAIRTYPE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREPAIRTYPE)
            Me.columnREASONFORREMOVAL = New Global.System.Data.DataColumn("REASONFORREMOVAL", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnREASONFORREMOVAL)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewTBL_REP_LGNCMDFOURRow() As TBL_REP_LGNCMDFOURRow
            Return CType(Me.NewRow,TBL_REP_LGNCMDFOURRow)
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
                RaiseEvent TBL_REP_LGNCMDFOURRowChanged(Me, New TBL_REP_LGNCMDFOURRowChangeEvent(CType(e.Row,TBL_REP_LGNCMDFOURRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_REP_LGNCMDFOURRowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_REP_LGNCMDFOURRowChanging(Me, New TBL_REP_LGNCMDFOURRowChangeEvent(CType(e.Row,TBL_REP_LGNCMDFOURRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
