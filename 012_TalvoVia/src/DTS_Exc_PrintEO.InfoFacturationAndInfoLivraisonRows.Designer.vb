Option Strict Off
Option Explicit On

Partial Public Class DTS_Exc_PrintEO
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TBL_REP_INFOSTRANSITAIRERow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_REP_INFOSTRANSITAIRE As TBL_REP_INFOSTRANSITAIREDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_REP_INFOSTRANSITAIRE = CType(Me.Table,TBL_REP_INFOSTRANSITAIREDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_INFOSTRANSITAIRE.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_REP_INFOSTRANSITAIRE' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_INFOSTRANSITAIRE.IDColumn) = value
            End Set
        End Property
        
        
    End Class
    
    Partial Public Class TBL_InfoFacturationRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ADRESSE2() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoFacturation.ADRESSE2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ADRESSE2' dans la table 'TBL_InfoFacturation' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoFacturation.ADRESSE2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ADRESSE3() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoFacturation.ADRESSE3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ADRESSE3' dans la table 'TBL_InfoFacturation' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoFacturation.ADRESSE3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ZC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoFacturation.ZCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ZC' dans la table 'TBL_InfoFacturation' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoFacturation.ZCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VILLE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoFacturation.VILLEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'VILLE' dans la table 'TBL_InfoFacturation' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoFacturation.VILLEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ETAT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoFacturation.ETATColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ETAT' dans la table 'TBL_InfoFacturation' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoFacturation.ETATColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDPAYS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoFacturation.IDPAYSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDPAYS' dans la table 'TBL_InfoFacturation' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoFacturation.IDPAYSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TEL() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoFacturation.TELColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TEL' dans la table 'TBL_InfoFacturation' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoFacturation.TELColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FAX() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoFacturation.FAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FAX' dans la table 'TBL_InfoFacturation' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoFacturation.FAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoFacturation.MAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'MAIL' dans la table 'TBL_InfoFacturation' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoFacturation.MAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property pays() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoFacturation.paysColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'pays' dans la table 'TBL_InfoFacturation' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoFacturation.paysColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoFacturation.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_InfoFacturation' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoFacturation.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMSITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoFacturation.NOMSITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMSITENull()
            Me(Me.tableTBL_InfoFacturation.NOMSITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsADRESSE1Null() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoFacturation.ADRESSE1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetADRESSE1Null()
            Me(Me.tableTBL_InfoFacturation.ADRESSE1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsADRESSE2Null() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoFacturation.ADRESSE2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetADRESSE2Null()
            Me(Me.tableTBL_InfoFacturation.ADRESSE2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsADRESSE3Null() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoFacturation.ADRESSE3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetADRESSE3Null()
            Me(Me.tableTBL_InfoFacturation.ADRESSE3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsZCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoFacturation.ZCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetZCNull()
            Me(Me.tableTBL_InfoFacturation.ZCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVILLENull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoFacturation.VILLEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVILLENull()
            Me(Me.tableTBL_InfoFacturation.VILLEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsETATNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoFacturation.ETATColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetETATNull()
            Me(Me.tableTBL_InfoFacturation.ETATColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDPAYSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoFacturation.IDPAYSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDPAYSNull()
            Me(Me.tableTBL_InfoFacturation.IDPAYSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTELNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoFacturation.TELColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTELNull()
            Me(Me.tableTBL_InfoFacturation.TELColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFAXNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoFacturation.FAXColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFAXNull()
            Me(Me.tableTBL_InfoFacturation.FAXColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMAILNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoFacturation.MAILColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMAILNull()
            Me(Me.tableTBL_InfoFacturation.MAILColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspaysNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoFacturation.paysColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpaysNull()
            Me(Me.tableTBL_InfoFacturation.paysColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoFacturation.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tableTBL_InfoFacturation.IDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TBL_InfoLivraisonRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_InfoLivraison As TBL_InfoLivraisonDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_InfoLivraison = CType(Me.Table,TBL_InfoLivraisonDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDTable() As Integer
            Get
                Return CType(Me(Me.tableTBL_InfoLivraison.IDTableColumn),Integer)
            End Get
            Set
                Me(Me.tableTBL_InfoLivraison.IDTableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOMSITE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoLivraison.NOMSITEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOMSITE' dans la table 'TBL_InfoLivraison' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoLivraison.NOMSITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ADRESSE1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoLivraison.ADRESSE1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ADRESSE1' dans la table 'TBL_InfoLivraison' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoLivraison.ADRESSE1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ADRESSE2() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoLivraison.ADRESSE2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ADRESSE2' dans la table 'TBL_InfoLivraison' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoLivraison.ADRESSE2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ADRESSE3() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoLivraison.ADRESSE3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ADRESSE3' dans la table 'TBL_InfoLivraison' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoLivraison.ADRESSE3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ZC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoLivraison.ZCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ZC' dans la table 'TBL_InfoLivraison' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoLivraison.ZCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VILLE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoLivraison.VILLEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'VILLE' dans la table 'TBL_InfoLivraison' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoLivraison.VILLEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ETAT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoLivraison.ETATColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ETAT' dans la table 'TBL_InfoLivraison' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoLivraison.ETATColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDPAYS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoLivraison.IDPAYSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDPAYS' dans la table 'TBL_InfoLivraison' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoLivraison.IDPAYSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TEL() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoLivraison.TELColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TEL' dans la table 'TBL_InfoLivraison' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoLivraison.TELColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FAX() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoLivraison.FAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FAX' dans la table 'TBL_InfoLivraison' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoLivraison.FAXColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoLivraison.MAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'MAIL' dans la table 'TBL_InfoLivraison' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoLivraison.MAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property pays() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoLivraison.paysColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'pays' dans la table 'TBL_InfoLivraison' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoLivraison.paysColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoLivraison.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_InfoLivraison' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoLivraison.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMSITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoLivraison.NOMSITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMSITENull()
            Me(Me.tableTBL_InfoLivraison.NOMSITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsADRESSE1Null() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoLivraison.ADRESSE1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetADRESSE1Null()
            Me(Me.tableTBL_InfoLivraison.ADRESSE1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsADRESSE2Null() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoLivraison.ADRESSE2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetADRESSE2Null()
            Me(Me.tableTBL_InfoLivraison.ADRESSE2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsADRESSE3Null() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoLivraison.ADRESSE3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetADRESSE3Null()
            Me(Me.tableTBL_InfoLivraison.ADRESSE3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsZCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoLivraison.ZCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetZCNull()
            Me(Me.tableTBL_InfoLivraison.ZCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVILLENull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoLivraison.VILLEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVILLENull()
            Me(Me.tableTBL_InfoLivraison.VILLEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsETATNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoLivraison.ETATColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetETATNull()
            Me(Me.tableTBL_InfoLivraison.ETATColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDPAYSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoLivraison.IDPAYSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDPAYSNull()
            Me(Me.tableTBL_InfoLivraison.IDPAYSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTELNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoLivraison.TELColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTELNull()
            Me(Me.tableTBL_InfoLivraison.TELColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFAXNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoLivraison.FAXColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFAXNull()
            Me(Me.tableTBL_InfoLivraison.FAXColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMAILNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoLivraison.MAILColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMAILNull()
            Me(Me.tableTBL_InfoLivraison.MAILColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspaysNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoLivraison.paysColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpaysNull()
            Me(Me.tableTBL_InfoLivraison.paysColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoLivraison.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tableTBL_InfoLivraison.IDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
End Class
