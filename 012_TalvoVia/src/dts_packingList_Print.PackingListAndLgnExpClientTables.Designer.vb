Option Strict Off
Option Explicit On

Partial Public Class dts_packingList_Print
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TBL_PACKINGLISTDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_PACKINGLISTRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIDUSER_CREATEUR = MyBase.Columns("IDUSER_CREATEUR")
            Me.columnIDUNITEPOIDS = MyBase.Columns("IDUNITEPOIDS")
            Me.columnDATEPACKING = MyBase.Columns("DATEPACKING")
            Me.columnNBBOITE = MyBase.Columns("NBBOITE")
            Me.columnTOTALGROSSWEIGHT = MyBase.Columns("TOTALGROSSWEIGHT")
            Me.columnDESCRIPTION = MyBase.Columns("DESCRIPTION")
            Me.columnNUMCONTRAT = MyBase.Columns("NUMCONTRAT")
            Me.columnCOMMENT = MyBase.Columns("COMMENT")
            Me.columnUSER_CREATEUR = MyBase.Columns("USER_CREATEUR")
            Me.columnID = MyBase.Columns("ID")
            Me.columnINCOTERMS = MyBase.Columns("INCOTERMS")
            Me.columnIDCLIENT = MyBase.Columns("IDCLIENT")
            Me.columnIDSITE = MyBase.Columns("IDSITE")
            Me.columnCLIENTCODE = MyBase.Columns("CLIENTCODE")
            Me.columnTOTALNETWEIGHT = MyBase.Columns("TOTALNETWEIGHT")
            Me.columnUNITEPOIDS = MyBase.Columns("UNITEPOIDS")
            Me.columnCLIENTNAME = MyBase.Columns("CLIENTNAME")
            Me.columnCARDBOARD = MyBase.Columns("CARDBOARD")
            Me.columnWOODEN = MyBase.Columns("WOODEN")
            Me.columnPLASTIC = MyBase.Columns("PLASTIC")
            Me.columnPALLET = MyBase.Columns("PALLET")
            Me.columnNOMPRINT = MyBase.Columns("NOMPRINT")
            Me.columnNUMDOC = MyBase.Columns("NUMDOC")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIDUSER_CREATEUR = New Global.System.Data.DataColumn("IDUSER_CREATEUR", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDUSER_CREATEUR)
            Me.columnIDUNITEPOIDS = New Global.System.Data.DataColumn("IDUNITEPOIDS", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDUNITEPOIDS)
            Me.columnDATEPACKING = New Global.System.Data.DataColumn("DATEPACKING", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDATEPACKING)
            Me.columnNBBOITE = New Global.System.Data.DataColumn("NBBOITE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNBBOITE)
            Me.columnTOTALGROSSWEIGHT = New Global.System.Data.DataColumn("TOTALGROSSWEIGHT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALGROSSWEIGHT)
            Me.columnDESCRIPTION = New Global.System.Data.DataColumn("DESCRIPTION", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDESCRIPTION)
            Me.columnNUMCONTRAT = New Global.System.Data.DataColumn("NUMCONTRAT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMCONTRAT)
            Me.columnCOMMENT = New Global.System.Data.DataColumn("COMMENT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCOMMENT)
            Me.columnUSER_CREATEUR = New Global.System.Data.DataColumn("USER_CREATEUR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUSER_CREATEUR)
            Me.columnID = New Global.System.Data.DataColumn("ID", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnID)
            Me.columnINCOTERMS = New Global.System.Data.DataColumn("INCOTERMS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnINCOTERMS)
            Me.columnIDCLIENT = New Global.System.Data.DataColumn("IDCLIENT", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDCLIENT)
            Me.columnIDSITE = New Global.System.Data.DataColumn("IDSITE", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIDSITE)
            Me.columnCLIENTCODE = New Global.System.Data.DataColumn("CLIENTCODE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCLIENTCODE)
            Me.columnTOTALNETWEIGHT = New Global.System.Data.DataColumn("TOTALNETWEIGHT", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTOTALNETWEIGHT)
            Me.columnUNITEPOIDS = New Global.System.Data.DataColumn("UNITEPOIDS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUNITEPOIDS)
            Me.columnCLIENTNAME = New Global.System.Data.DataColumn("CLIENTNAME", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCLIENTNAME)
            Me.columnCARDBOARD = New Global.System.Data.DataColumn("CARDBOARD", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCARDBOARD)
            Me.columnWOODEN = New Global.System.Data.DataColumn("WOODEN", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWOODEN)
            Me.columnPLASTIC = New Global.System.Data.DataColumn("PLASTIC", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPLASTIC)
            Me.columnPALLET = New Global.System.Data.DataColumn("PALLET", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPALLET)
            Me.columnNOMPRINT = New Global.System.Data.DataColumn("NOMPRINT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNOMPRINT)
            Me.columnNUMDOC = New Global.System.Data.DataColumn("NUMDOC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNUMDOC)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewTBL_PACKINGLISTRow() As TBL_PACKINGLISTRow
            Return CType(Me.NewRow,TBL_PACKINGLISTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New TBL_PACKINGLISTRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(TBL_PACKINGLISTRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent TBL_PACKINGLISTRowChanged(Me, New TBL_PACKINGLISTRowChangeEvent(CType(e.Row,TBL_PACKINGLISTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TBL_PACKINGLISTRowChanging(Me, New TBL_PACKINGLISTRowChangeEvent(CType(e.Row,TBL_PACKINGLISTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TBL_PACKINGLISTRowDeleted(Me, New TBL_PACKINGLISTRowChangeEvent(CType(e.Row,TBL_PACKINGLISTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TBL_PACKINGLISTRowDeleting(Me, New TBL_PACKINGLISTRowChangeEvent(CType(e.Row,TBL_PACKINGLISTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_PACKINGLISTRow(ByVal row As TBL_PACKINGLISTRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dts_packingList_Print = New dts_packingList_Print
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
            attribute2.FixedValue = "TBL_PACKINGLISTDataTable"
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
    Partial Public Class TBL_VLGNEXPCLIENT_PKGDataTable
        Inherits Global.System.Data.TypedTableBase(Of TBL_VLGNEXPCLIENT_PKGRow)
        
        Private columnIDLGNEXPCLIENT As Global.System.Data.DataColumn
        
        Private columnIDEXP As Global.System.Data.DataColumn
        
        Private columnNUMEROPACKAGE As Global.System.Data.DataColumn
        
        Private columnINVOICE_NUMBER As Global.System.Data.DataColumn
        
        Private columnPN As Global.System.Data.DataColumn
        
        Private columnDESCRIPTION As Global.System.Data.DataColumn
        
        Private columnItem As Global.System.Data.DataColumn
        
        Private columnQTE As Global.System.Data.DataColumn
        
        Private columnUOM As Global.System.Data.DataColumn
        
        Private columnPOIDSNET As Global.System.Data.DataColumn
        
        Private columnPOIDSNETTOTAL As Global.System.Data.DataColumn
        
        Private columnMANUFACTURER As Global.System.Data.DataColumn
        
        Private columnPAYS_ORIGIN As Global.System.Data.DataColumn
        
        Private columnPAYS_MANUFACTURER As Global.System.Data.DataColumn
        
        Private columnQTE_ORDERED As Global.System.Data.DataColumn
        
        Private columnUOM_ORDERED As Global.System.Data.DataColumn
        
        Private columnBACKORDER As Global.System.Data.DataColumn
        
        Private columnEXPIRYDATE As Global.System.Data.DataColumn
        
        Private columnREFCLIENT As Global.System.Data.DataColumn
        
        Private columnPkgItem As Global.System.Data.DataColumn
        
        Private columnDN_NUMDOC As Global.System.Data.DataColumn
        
        Private columnSNBN As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "TBL_VLGNEXPCLIENT_PKG"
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
        Public ReadOnly Property IDLGNEXPCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDLGNEXPCLIENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDEXPColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIDEXP
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUMEROPACKAGEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNUMEROPACKAGE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property INVOICE_NUMBERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnINVOICE_NUMBER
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
        Public ReadOnly Property ItemColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnItem
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property POIDSNETColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPOIDSNET
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property POIDSNETTOTALColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPOIDSNETTOTAL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MANUFACTURERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMANUFACTURER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PAYS_ORIGINColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPAYS_ORIGIN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PAYS_MANUFACTURERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPAYS_MANUFACTURER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property QTE_ORDEREDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQTE_ORDERED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UOM_ORDEREDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUOM_ORDERED
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BACKORDERColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBACKORDER
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property EXPIRYDATEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnEXPIRYDATE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property REFCLIENTColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnREFCLIENT
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PkgItemColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPkgItem
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DN_NUMDOCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDN_NUMDOC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SNBNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSNBN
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As TBL_VLGNEXPCLIENT_PKGRow
            Get
                Return CType(Me.Rows(index),TBL_VLGNEXPCLIENT_PKGRow)
            End Get
        End Property
        
        Public Event TBL_VLGNEXPCLIENT_PKGRowChanging As TBL_VLGNEXPCLIENT_PKGRowChangeEventHandler
        
        Public Event TBL_VLGNEXPCLIENT_PKGRowChanged As TBL_VLGNEXPCLIENT_PKGRowChangeEventHandler
        
        Public Event TBL_VLGNEXPCLIENT_PKGRowDeleting As TBL_VLGNEXPCLIENT_PKGRowChangeEventHandler
        
        Public Event TBL_VLGNEXPCLIENT_PKGRowDeleted As TBL_VLGNEXPCLIENT_PKGRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddTBL_VLGNEXPCLIENT_PKGRow(ByVal row As TBL_VLGNEXPCLIENT_PKGRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddTBL_VLGNEXPCLIENT_PKGRow( _
                    ByVal IDLGNEXPCLIENT As Integer,  _
                    ByVal IDEXP As Integer,  _
                    ByVal NUMEROPACKAGE As Integer,  _
                    ByVal INVOICE_NUMBER As String,  _
                    ByVal PN As String,  _
                    ByVal DESCRIPTION As String,  _
                    ByVal Item As String,  _
                    ByVal QTE As Decimal,  _
                    ByVal UOM As String,  _
                    ByVal POIDSNET As Decimal,  _
                    ByVal POIDSNETTOTAL As Decimal,  _
                    ByVal MANUFACTURER As String,  _
                    ByVal PAYS_ORIGIN As String,  _
                    ByVal PAYS_MANUFACTURER As String,  _
                    ByVal QTE_ORDERED As Decimal,  _
                    ByVal UOM_ORDERED As String,  _
                    ByVal BACKORDER As Integer,  _
                    ByVal EXPIRYDATE As Date,  _
                    ByVal REFCLIENT As String,  _
                    ByVal PkgItem As Integer,  _
                    ByVal DN_NUMDOC As String,  _
                    ByVal SNBN As String) As TBL_VLGNEXPCLIENT_PKGRow
            Dim rowTBL_VLGNEXPCLIENT_PKGRow As TBL_VLGNEXPCLIENT_PKGRow = CType(Me.NewRow,TBL_VLGNEXPCLIENT_PKGRow)
            Dim columnValuesArray() As Object = New Object() {IDLGNEXPCLIENT, IDEXP, NUMEROPACKAGE, INVOICE_NUMBER, PN, DESCRIPTION, Item, QTE, UOM, POIDSNET, POIDSNETTOTAL, MANUFACTURER, PAYS_ORIGIN, PAYS_MANUFACTURER, QTE_ORDERED, UOM_ORDERED, BACKORDER, EXPIRYDATE, REFCLIENT, PkgItem, DN_NUMDOC, SNBN}
            rowTBL_VLGNEXPCLIENT_PKGRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowTBL_VLGNEXPCLIENT_PKGRow)
            Return rowTBL_VLGNEXPCLIENT_PKGRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As TBL_VLGNEXPCLIENT_PKGDataTable = CType(MyBase.Clone,TBL_VLGNEXPCLIENT_PKGDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New TBL_VLGNEXPCLIENT_PKGDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIDLGNEXPCLIENT = MyBase.Columns("IDLGNEXPCLIENT")
            Me.columnIDEXP = MyBase.Columns("IDEXP")
            Me.columnNUMEROPACKAGE = MyBase.Columns("NUMEROPACKAGE")
            Me.columnINVOICE_NUMBER = MyBase.Columns("INVOICE_NUMBER")
            Me.columnPN = MyBase.Columns("PN")
            Me.columnDESCRIPTION = MyBase.Columns("DESCRIPTION")
            Me.columnItem = MyBase.Columns("Item")
            Me.columnQTE = MyBase.Columns("QTE")
            Me.columnUOM = MyBase.Columns("UOM")
            Me.columnPOIDSNET = MyBase.Columns("POIDSNET")
            Me.columnPOIDSNETTOTAL = MyBase.Columns("POIDSNETTOTAL")
            Me.columnMANUFACTURER = MyBase.Columns("MANUFACTURER")
            Me.columnPAYS_ORIGIN = MyBase.Columns("PAYS_ORIGIN")
            Me.columnPAYS_MANUFACTURER = MyBase.Columns("PAYS_MANUFACTURER")
            Me.columnQTE_ORDERED = MyBase.Columns("QTE_ORDERED")
            Me.columnUOM_ORDERED = MyBase.Columns("UOM_ORDERED")
            Me.columnBACKORDER = MyBase.Columns("BACKORDER")
            Me.columnEXPIRYDATE = MyBase.Columns("EXPIRYDATE")
            Me.columnREFCLIENT = MyBase.Columns("REFCLIENT")
            Me.columnPkgItem = MyBase.Columns("PkgItem")
            Me.columnDN_NUMDOC = MyBase.Columns("DN_NUMDOC")
            Me.columnSNBN = MyBase.Columns("SNBN")
        End Sub
        
    End Class
    
End Class
