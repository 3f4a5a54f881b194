Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
Partial Public Class DTS_Exc_PrintEO
    Inherits Global.System.Data.DataSet

    Partial Public Class TBL_EXC_CMDFOURDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As DTS_Exc_PrintEO = New DTS_Exc_PrintEO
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
            attribute2.FixedValue = "TBL_EXC_CMDFOURDataTable"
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
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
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
    <Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Partial Public Class TBL_EXC_LGNCMDFOURDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Private columnID As Global.System.Data.DataColumn

        Private columnIDREF As Global.System.Data.DataColumn

        Private columnIDCOND As Global.System.Data.DataColumn

        Private columnIDDEPOTRECE As Global.System.Data.DataColumn

        Private columnIDINCOTERM As Global.System.Data.DataColumn

        Private columnIDDEVISE As Global.System.Data.DataColumn

        Private columnCOMMENT As Global.System.Data.DataColumn

        Private columnEXCHANGERATEDATE As Global.System.Data.DataColumn

        Private columnPRIXEXCHANGE As Global.System.Data.DataColumn

        Private columnIDEXC_LGNCMDCLIENT As Global.System.Data.DataColumn

        Private columnPN As Global.System.Data.DataColumn

        Private columnDESCRIPTION As Global.System.Data.DataColumn

        Private columnIDCONDRECEIVING As Global.System.Data.DataColumn

        Private columnCONDRECEIVING As Global.System.Data.DataColumn

        Private columnCOND As Global.System.Data.DataColumn

        Private columnDEVISE As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "TBL_EXC_LGNCMDFOUR"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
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
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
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
        Public ReadOnly Property IDDEVISEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDDEVISE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property COMMENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOMMENT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property EXCHANGERATEDATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEXCHANGERATEDATE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property PRIXEXCHANGEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPRIXEXCHANGE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDEXC_LGNCMDCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDEXC_LGNCMDCLIENT
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property PNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPN
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DESCRIPTIONColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDESCRIPTION
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property IDCONDRECEIVINGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDCONDRECEIVING
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CONDRECEIVINGColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCONDRECEIVING
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property CONDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCOND
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property DEVISEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDEVISE
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_EXC_LGNCMDFOURRow
            Get
                Return CType(Me.Rows(index), TBL_EXC_LGNCMDFOURRow)
            End Get
        End Property

        Public Event TBL_EXC_LGNCMDFOURRowChanging As TBL_EXC_LGNCMDFOURRowChangeEventHandler

        Public Event TBL_EXC_LGNCMDFOURRowChanged As TBL_EXC_LGNCMDFOURRowChangeEventHandler

        Public Event TBL_EXC_LGNCMDFOURRowDeleting As TBL_EXC_LGNCMDFOURRowChangeEventHandler

        Public Event TBL_EXC_LGNCMDFOURRowDeleted As TBL_EXC_LGNCMDFOURRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddTBL_EXC_LGNCMDFOURRow(ByVal row As TBL_EXC_LGNCMDFOURRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddTBL_EXC_LGNCMDFOURRow( _
                    ByVal ID As Integer, _
                    ByVal IDREF As Integer, _
                    ByVal IDCOND As Integer, _
                    ByVal IDDEPOTRECE As Integer, _
                    ByVal IDINCOTERM As Integer, _
                    ByVal IDDEVISE As Integer, _
                    ByVal COMMENT As String, _
                    ByVal EXCHANGERATEDATE As Date, _
                    ByVal PRIXEXCHANGE As Decimal, _
                    ByVal IDEXC_LGNCMDCLIENT As Integer, _
                    ByVal PN As String, _
                    ByVal DESCRIPTION As String, _
                    ByVal IDCONDRECEIVING As Integer, _
                    ByVal CONDRECEIVING As String, _
                    ByVal COND As String, _
                    ByVal DEVISE As String) As TBL_EXC_LGNCMDFOURRow
            Dim rowTBL_EXC_LGNCMDFOURRow As TBL_EXC_LGNCMDFOURRow = CType(Me.NewRow, TBL_EXC_LGNCMDFOURRow)
            Dim columnValuesArray() As Object = New Object() {ID, IDREF, IDCOND, IDDEPOTRECE, IDINCOTERM, IDDEVISE, COMMENT, EXCHANGERATEDATE, PRIXEXCHANGE, IDEXC_LGNCMDCLIENT, PN, DESCRIPTION, IDCONDRECEIVING, CONDRECEIVING, COND, DEVISE}
            rowTBL_EXC_LGNCMDFOURRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_EXC_LGNCMDFOURRow)
            Return rowTBL_EXC_LGNCMDFOURRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_EXC_LGNCMDFOURDataTable = CType(MyBase.Clone, TBL_EXC_LGNCMDFOURDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_EXC_LGNCMDFOURDataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnID = MyBase.Columns("ID")
            Me.columnIDREF = MyBase.Columns("IDREF")
            Me.columnIDCOND = MyBase.Columns("IDCOND")
            Me.columnIDDEPOTRECE = MyBase.Columns("IDDEPOTRECE")
            Me.columnIDINCOTERM = MyBase.Columns("IDINCOTERM")
            Me.columnIDDEVISE = MyBase.Columns("IDDEVISE")
            Me.columnCOMMENT = MyBase.Columns("COMMENT")
            Me.columnEXCHANGERATEDATE = MyBase.Columns("EXCHANGERATEDATE")
            Me.columnPRIXEXCHANGE = MyBase.Columns("PRIXEXCHANGE")
            Me.columnIDEXC_LGNCMDCLIENT = MyBase.Columns("IDEXC_LGNCMDCLIENT")
            Me.columnPN = MyBase.Columns("PN")
            Me.columnDESCRIPTION = MyBase.Columns("DESCRIPTION")
            Me.columnIDCONDRECEIVING = MyBase.Columns("IDCONDRECEIVING")
            Me.columnCONDRECEIVING = MyBase.Columns("CONDRECEIVING")
            Me.columnCOND = MyBase.Columns("COND")
            Me.columnDEVISE = MyBase.Columns("DEVISE")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnIDREF = New Global.System.Data.DataColumn("IDREF", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDREF)
            Me.columnIDCOND = New Global.System.Data.DataColumn("IDCOND", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCOND)
            Me.columnIDDEPOTRECE = New Global.System.Data.DataColumn("IDDEPOTRECE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDEPOTRECE)
            Me.columnIDINCOTERM = New Global.System.Data.DataColumn("IDINCOTERM", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDINCOTERM)
            Me.columnIDDEVISE = New Global.System.Data.DataColumn("IDDEVISE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDDEVISE)
            Me.columnCOMMENT = New Global.System.Data.DataColumn("COMMENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMMENT)
            Me.columnEXCHANGERATEDATE = New Global.System.Data.DataColumn("EXCHANGERATEDATE", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnEXCHANGERATEDATE)
            Me.columnPRIXEXCHANGE = New Global.System.Data.DataColumn("PRIXEXCHANGE", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPRIXEXCHANGE)
            Me.columnIDEXC_LGNCMDCLIENT = New Global.System.Data.DataColumn("IDEXC_LGNCMDCLIENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDEXC_LGNCMDCLIENT)
            Me.columnPN = New Global.System.Data.DataColumn("PN", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPN)
            Me.columnDESCRIPTION = New Global.System.Data.DataColumn("DESCRIPTION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPTION)
            Me.columnIDCONDRECEIVING = New Global.System.Data.DataColumn("IDCONDRECEIVING", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCONDRECEIVING)
            Me.columnCONDRECEIVING = New Global.System.Data.DataColumn("CONDRECEIVING", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCONDRECEIVING)
            Me.columnCOND = New Global.System.Data.DataColumn("COND", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOND)
            Me.columnDEVISE = New Global.System.Data.DataColumn("DEVISE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDEVISE)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewTBL_EXC_LGNCMDFOURRow() As TBL_EXC_LGNCMDFOURRow
            Return CType(Me.NewRow, TBL_EXC_LGNCMDFOURRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_EXC_LGNCMDFOURRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_EXC_LGNCMDFOURRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.TBL_EXC_LGNCMDFOURRowChangedEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_LGNCMDFOURRowChanged(Me, New TBL_EXC_LGNCMDFOURRowChangeEvent(CType(e.Row, TBL_EXC_LGNCMDFOURRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.TBL_EXC_LGNCMDFOURRowChangingEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_LGNCMDFOURRowChanging(Me, New TBL_EXC_LGNCMDFOURRowChangeEvent(CType(e.Row, TBL_EXC_LGNCMDFOURRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.TBL_EXC_LGNCMDFOURRowDeletedEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_LGNCMDFOURRowDeleted(Me, New TBL_EXC_LGNCMDFOURRowChangeEvent(CType(e.Row, TBL_EXC_LGNCMDFOURRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.TBL_EXC_LGNCMDFOURRowDeletingEvent) Is Nothing) Then
                RaiseEvent TBL_EXC_LGNCMDFOURRowDeleting(Me, New TBL_EXC_LGNCMDFOURRowChangeEvent(CType(e.Row, TBL_EXC_LGNCMDFOURRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveTBL_EXC_LGNCMDFOURRow(ByVal row As TBL_EXC_LGNCMDFOURRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As DTS_Exc_PrintEO = New DTS_Exc_PrintEO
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
            attribute2.FixedValue = "TBL_EXC_LGNCMDFOURDataTable"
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
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Partial Public Class TBL_InfoFacturationRow
        Inherits Global.System.Data.DataRow

        Private tableTBL_InfoFacturation As TBL_InfoFacturationDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_InfoFacturation = CType(Me.Table, TBL_InfoFacturationDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDTable() As Integer
            Get
                Return CType(Me(Me.tableTBL_InfoFacturation.IDTableColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_InfoFacturation.IDTableColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NOMSITE() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_InfoFacturation.NOMSITEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOMSITE' dans la table 'TBL_InfoFacturation' est DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_InfoFacturation.NOMSITEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ADRESSE1() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_InfoFacturation.ADRESSE1Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ADRESSE1' dans la table 'TBL_InfoFacturation' est DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_InfoFacturation.ADRESSE1Column) = value
            End Set
        End Property

    End Class

End Class
