Partial Public Class DTS_Bordereau_print
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TBL_VEXP_PRINTDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent TBL_VEXP_PRINTRowChanging(Me, New TBL_VEXP_PRINTRowChangeEvent(CType(e.Row,TBL_VEXP_PRINTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent TBL_VEXP_PRINTRowDeleted(Me, New TBL_VEXP_PRINTRowChangeEvent(CType(e.Row,TBL_VEXP_PRINTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent TBL_VEXP_PRINTRowDeleting(Me, New TBL_VEXP_PRINTRowChangeEvent(CType(e.Row,TBL_VEXP_PRINTRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveTBL_VEXP_PRINTRow(ByVal row As TBL_VEXP_PRINTRow)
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
            attribute2.FixedValue = "TBL_VEXP_PRINTDataTable"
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
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_INFOSSITE_PRINTRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_INFOSSITE_PRINT As TBL_INFOSSITE_PRINTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_INFOSSITE_PRINT = CType(Me.Table,TBL_INFOSSITE_PRINTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_INFOSSITE_PRINT.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_INFOSSITE_PRINT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_INFOSSITE_PRINT.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CAPITAL() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_INFOSSITE_PRINT.CAPITALColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CAPITAL' dans la table 'TBL_INFOSSITE_PRINT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_INFOSSITE_PRINT.CAPITALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VAT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_INFOSSITE_PRINT.VATColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'VAT' dans la table 'TBL_INFOSSITE_PRINT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_INFOSSITE_PRINT.VATColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SIRET() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_INFOSSITE_PRINT.SIRETColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SIRET' dans la table 'TBL_INFOSSITE_PRINT' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_INFOSSITE_PRINT.SIRETColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MANDATAIRE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_INFOSSITE_PRINT.MANDATAIREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'MANDATAIRE' dans la table 'TBL_INFOSSITE_PRINT' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_INFOSSITE_PRINT.MANDATAIREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_INFOSSITE_PRINT.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tableTBL_INFOSSITE_PRINT.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCAPITALNull() As Boolean
            Return Me.IsNull(Me.tableTBL_INFOSSITE_PRINT.CAPITALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCAPITALNull()
            Me(Me.tableTBL_INFOSSITE_PRINT.CAPITALColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVATNull() As Boolean
            Return Me.IsNull(Me.tableTBL_INFOSSITE_PRINT.VATColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVATNull()
            Me(Me.tableTBL_INFOSSITE_PRINT.VATColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSIRETNull() As Boolean
            Return Me.IsNull(Me.tableTBL_INFOSSITE_PRINT.SIRETColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSIRETNull()
            Me(Me.tableTBL_INFOSSITE_PRINT.SIRETColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMANDATAIRENull() As Boolean
            Return Me.IsNull(Me.tableTBL_INFOSSITE_PRINT.MANDATAIREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMANDATAIRENull()
            Me(Me.tableTBL_INFOSSITE_PRINT.MANDATAIREColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TBL_VCOORD_OUTLET_FOR_PRINTRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_VCOORD_OUTLET_FOR_PRINT As TBL_VCOORD_OUTLET_FOR_PRINTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_VCOORD_OUTLET_FOR_PRINT = CType(Me.Table,TBL_VCOORD_OUTLET_FOR_PRINTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'code' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.nomColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'nom' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.nomColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VAT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.VATColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'VAT' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.VATColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REG() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.REGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REG' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.REGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property adresse1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.adresse1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'adresse1' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT'"& _ 
                            " est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.adresse1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SIRET() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.SIRETColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SIRET' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.SIRETColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property APE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.APEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'APE' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.APEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property adresse2() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.adresse2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'adresse2' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT'"& _ 
                            " est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.adresse2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property adresse3() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.adresse3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'adresse3' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT'"& _ 
                            " est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.adresse3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property zc() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.zcColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'zc' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.zcColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ville() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.villeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ville' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.villeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property etat() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.etatColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'etat' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.etatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property pays() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.paysColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'pays' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.paysColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property tel() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.telColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'tel' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.telColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fax() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.faxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'fax' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.faxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mail() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.mailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'mail' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.mailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property siteweb() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.sitewebColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'siteweb' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.sitewebColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CAPITAL() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.CAPITALColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CAPITAL' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.CAPITALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscodeNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.codeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcodeNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.codeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsnomNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.nomColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetnomNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.nomColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVATNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.VATColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVATNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.VATColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREGNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.REGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREGNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.REGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isadresse1Null() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.adresse1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setadresse1Null()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.adresse1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSIRETNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.SIRETColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSIRETNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.SIRETColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAPENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.APEColumn)
        End Function
        
    End Class
    
End Class
