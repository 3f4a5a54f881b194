Partial Public Class DTS_Bordereau_print
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TBL_VCOORD_OUTLET_FOR_PRINTRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAPENull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.APEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isadresse2Null() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.adresse2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setadresse2Null()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.adresse2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isadresse3Null() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.adresse3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setadresse3Null()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.adresse3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IszcNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.zcColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetzcNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.zcColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvilleNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.villeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvilleNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.villeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsetatNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.etatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetetatNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.etatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspaysNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.paysColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpaysNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.paysColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IstelNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.telColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SettelNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.telColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfaxNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.faxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfaxNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.faxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmailNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.mailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmailNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.mailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssitewebNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.sitewebColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsitewebNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.sitewebColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCAPITALNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.CAPITALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCAPITALNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.CAPITALColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_VCMDCLIENT_DELIVERYADRESS_PRINTRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT As TBL_VCMDCLIENT_DELIVERYADRESS_PRINTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT = CType(Me.Table,TBL_VCMDCLIENT_DELIVERYADRESS_PRINTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOM() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.NOMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOM' dans la table 'TBL_VCMDCLIENT_DELIVERYADRESS_PR"& _ 
                            "INT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.NOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.CODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CODE' dans la table 'TBL_VCMDCLIENT_DELIVERYADRESS_PRIN"& _ 
                            "T' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.CODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ADRESSE1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.ADRESSE1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ADRESSE1' dans la table 'TBL_VCMDCLIENT_DELIVERYADRESS"& _ 
                            "_PRINT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.ADRESSE1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ADRESSE2() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.ADRESSE2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ADRESSE2' dans la table 'TBL_VCMDCLIENT_DELIVERYADRESS"& _ 
                            "_PRINT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.ADRESSE2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ADRESSE3() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.ADRESSE3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ADRESSE3' dans la table 'TBL_VCMDCLIENT_DELIVERYADRESS"& _ 
                            "_PRINT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.ADRESSE3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ZC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.ZCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ZC' dans la table 'TBL_VCMDCLIENT_DELIVERYADRESS_PRINT"& _ 
                            "' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.ZCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VILLE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.VILLEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'VILLE' dans la table 'TBL_VCMDCLIENT_DELIVERYADRESS_P"& _ 
                            "RINT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.VILLEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PAYS() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.PAYSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PAYS' dans la table 'TBL_VCMDCLIENT_DELIVERYADRESS_PR"& _ 
                            "INT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.PAYSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TEL() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.TELColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TEL' dans la table 'TBL_VCMDCLIENT_DELIVERYADRESS_PRIN"& _ 
                            "T' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.TELColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FAX() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.FAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FAX' dans la table 'TBL_VCMDCLIENT_DELIVERYADRESS_PRIN"& _ 
                            "T' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.FAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.MAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'MAIL' dans la table 'TBL_VCMDCLIENT_DELIVERYADRESS_PR"& _ 
                            "INT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.MAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.NOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMNull()
            Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.NOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.CODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODENull()
            Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.CODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsADRESSE1Null() As Boolean
            Return Me.IsNull(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.ADRESSE1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetADRESSE1Null()
            Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.ADRESSE1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsADRESSE2Null() As Boolean
            Return Me.IsNull(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.ADRESSE2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetADRESSE2Null()
            Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.ADRESSE2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsADRESSE3Null() As Boolean
            Return Me.IsNull(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.ADRESSE3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetADRESSE3Null()
            Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.ADRESSE3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsZCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.ZCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetZCNull()
            Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.ZCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVILLENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.VILLEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVILLENull()
            Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.VILLEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPAYSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.PAYSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPAYSNull()
            Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.PAYSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTELNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.TELColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTELNull()
            Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.TELColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFAXNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.FAXColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFAXNull()
            Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.FAXColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMAILNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.MAILColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMAILNull()
            Me(Me.tableTBL_VCMDCLIENT_DELIVERYADRESS_PRINT.MAILColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TBL_VLGNS_PRINTRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_VLGNS_PRINT As TBL_VLGNS_PRINTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_VLGNS_PRINT = CType(Me.Table,TBL_VLGNS_PRINTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNS_PRINT.PNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PN' dans la table 'TBL_VLGNS_PRINT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNS_PRINT.PNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIPTION() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNS_PRINT.DESCRIPTIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DESCRIPTION' dans la table 'TBL_VLGNS_PRINT' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNS_PRINT.DESCRIPTIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RANG() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNS_PRINT.RANGColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'RANG' dans la table 'TBL_VLGNS_PRINT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNS_PRINT.RANGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property QTE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNS_PRINT.QTEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'QTE' dans la table 'TBL_VLGNS_PRINT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNS_PRINT.QTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UOM() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNS_PRINT.UOMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'UOM' dans la table 'TBL_VLGNS_PRINT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNS_PRINT.UOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CONDITION() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNS_PRINT.CONDITIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CONDITION' dans la table 'TBL_VLGNS_PRINT' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNS_PRINT.CONDITIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNS_PRINT.SNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SN' dans la table 'TBL_VLGNS_PRINT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNS_PRINT.SNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNS_PRINT.BNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'BN' dans la table 'TBL_VLGNS_PRINT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNS_PRINT.BNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property INTERNALNUMBER() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNS_PRINT.INTERNALNUMBERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'INTERNALNUMBER' dans la table 'TBL_VLGNS_PRINT' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNS_PRINT.INTERNALNUMBERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNS_PRINT.PNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPNNull()
            Me(Me.tableTBL_VLGNS_PRINT.PNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIPTIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNS_PRINT.DESCRIPTIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIPTIONNull()
            Me(Me.tableTBL_VLGNS_PRINT.DESCRIPTIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRANGNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNS_PRINT.RANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRANGNull()
            Me(Me.tableTBL_VLGNS_PRINT.RANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNS_PRINT.QTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTENull()
            Me(Me.tableTBL_VLGNS_PRINT.QTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUOMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNS_PRINT.UOMColumn)
        End Function
        
    End Class
    
End Class
