Option Strict Off
Option Explicit On

Partial Public Class DTS_Exc_PrintEO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TBL_InfoRepairRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoRepair.MAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'MAIL' dans la table 'TBL_InfoRepair' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoRepair.MAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property pays() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoRepair.paysColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'pays' dans la table 'TBL_InfoRepair' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoRepair.paysColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoRepair.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_InfoRepair' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoRepair.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMSITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoRepair.NOMSITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMSITENull()
            Me(Me.tableTBL_InfoRepair.NOMSITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsADRESSE1Null() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoRepair.ADRESSE1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetADRESSE1Null()
            Me(Me.tableTBL_InfoRepair.ADRESSE1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsADRESSE2Null() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoRepair.ADRESSE2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetADRESSE2Null()
            Me(Me.tableTBL_InfoRepair.ADRESSE2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsADRESSE3Null() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoRepair.ADRESSE3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetADRESSE3Null()
            Me(Me.tableTBL_InfoRepair.ADRESSE3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsZCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoRepair.ZCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetZCNull()
            Me(Me.tableTBL_InfoRepair.ZCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVILLENull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoRepair.VILLEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVILLENull()
            Me(Me.tableTBL_InfoRepair.VILLEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsETATNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoRepair.ETATColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetETATNull()
            Me(Me.tableTBL_InfoRepair.ETATColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDPAYSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoRepair.IDPAYSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDPAYSNull()
            Me(Me.tableTBL_InfoRepair.IDPAYSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTELNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoRepair.TELColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTELNull()
            Me(Me.tableTBL_InfoRepair.TELColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFAXNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoRepair.FAXColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFAXNull()
            Me(Me.tableTBL_InfoRepair.FAXColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMAILNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoRepair.MAILColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMAILNull()
            Me(Me.tableTBL_InfoRepair.MAILColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspaysNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoRepair.paysColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpaysNull()
            Me(Me.tableTBL_InfoRepair.paysColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_InfoRepair.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tableTBL_InfoRepair.IDColumn) = Global.System.Convert.DBNull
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'code' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' e"& _ 
                            "st DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'nom' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' es"& _ 
                            "t DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'VAT' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est"& _ 
                            " DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REG' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est "& _ 
                            "DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SIRET' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' es"& _ 
                            "t DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'APE' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est "& _ 
                            "DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'zc' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est D"& _ 
                            "BNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ville' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' es"& _ 
                            "t DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'etat' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est "& _ 
                            "DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'pays' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est "& _ 
                            "DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'tel' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est D"& _ 
                            "BNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'fax' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est D"& _ 
                            "BNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'mail' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est "& _ 
                            "DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'siteweb' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' "& _ 
                            "est DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CAPITAL' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' e"& _ 
                            "st DBNull.", e)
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
        
    End Class
    
End Class
