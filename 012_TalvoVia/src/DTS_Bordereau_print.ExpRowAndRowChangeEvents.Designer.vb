Option Strict Off
Option Explicit On

Partial Public Class DTS_Bordereau_print
    Inherits Global.System.Data.DataSet
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class TBL_VLGNS_PRINTRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUOMNull()
            Me(Me.tableTBL_VLGNS_PRINT.UOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONDITIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNS_PRINT.CONDITIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONDITIONNull()
            Me(Me.tableTBL_VLGNS_PRINT.CONDITIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNS_PRINT.SNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSNNull()
            Me(Me.tableTBL_VLGNS_PRINT.SNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNS_PRINT.BNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBNNull()
            Me(Me.tableTBL_VLGNS_PRINT.BNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsINTERNALNUMBERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VLGNS_PRINT.INTERNALNUMBERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetINTERNALNUMBERNull()
            Me(Me.tableTBL_VLGNS_PRINT.INTERNALNUMBERColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_VEXP_PRINTRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_VEXP_PRINT As TBL_VEXP_PRINTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_VEXP_PRINT = CType(Me.Table,TBL_VEXP_PRINTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMDOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXP_PRINT.NUMDOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NUMDOC' dans la table 'TBL_VEXP_PRINT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXP_PRINT.NUMDOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATEEXP() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXP_PRINT.DATEEXPColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATEEXP' dans la table 'TBL_VEXP_PRINT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXP_PRINT.DATEEXPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COCENCLOSED() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXP_PRINT.COCENCLOSEDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COCENCLOSED' dans la table 'TBL_VEXP_PRINT' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXP_PRINT.COCENCLOSEDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRENOM() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXP_PRINT.PRENOMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRENOM' dans la table 'TBL_VEXP_PRINT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXP_PRINT.PRENOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOM() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXP_PRINT.NOMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOM' dans la table 'TBL_VEXP_PRINT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXP_PRINT.NOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMMENTAIRE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXP_PRINT.COMMENTAIREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMMENTAIRE' dans la table 'TBL_VEXP_PRINT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXP_PRINT.COMMENTAIREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TRANS_CODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXP_PRINT.TRANS_CODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TRANS_CODE' dans la table 'TBL_VEXP_PRINT' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXP_PRINT.TRANS_CODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TRANS_NOM() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXP_PRINT.TRANS_NOMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TRANS_NOM' dans la table 'TBL_VEXP_PRINT' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXP_PRINT.TRANS_NOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EX1EUR1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXP_PRINT.EX1EUR1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'EX1EUR1' dans la table 'TBL_VEXP_PRINT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXP_PRINT.EX1EUR1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATEDOCDOUANE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXP_PRINT.DATEDOCDOUANEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATEDOCDOUANE' dans la table 'TBL_VEXP_PRINT' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXP_PRINT.DATEDOCDOUANEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property INVOICE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXP_PRINT.INVOICEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'INVOICE' dans la table 'TBL_VEXP_PRINT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXP_PRINT.INVOICEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AWB() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VEXP_PRINT.AWBColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'AWB' dans la table 'TBL_VEXP_PRINT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VEXP_PRINT.AWBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXP_PRINT.NUMDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMDOCNull()
            Me(Me.tableTBL_VEXP_PRINT.NUMDOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATEEXPNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXP_PRINT.DATEEXPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATEEXPNull()
            Me(Me.tableTBL_VEXP_PRINT.DATEEXPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOCENCLOSEDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXP_PRINT.COCENCLOSEDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOCENCLOSEDNull()
            Me(Me.tableTBL_VEXP_PRINT.COCENCLOSEDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRENOMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXP_PRINT.PRENOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRENOMNull()
            Me(Me.tableTBL_VEXP_PRINT.PRENOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXP_PRINT.NOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMNull()
            Me(Me.tableTBL_VEXP_PRINT.NOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMMENTAIRENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXP_PRINT.COMMENTAIREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMMENTAIRENull()
            Me(Me.tableTBL_VEXP_PRINT.COMMENTAIREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTRANS_CODENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXP_PRINT.TRANS_CODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTRANS_CODENull()
            Me(Me.tableTBL_VEXP_PRINT.TRANS_CODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTRANS_NOMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXP_PRINT.TRANS_NOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTRANS_NOMNull()
            Me(Me.tableTBL_VEXP_PRINT.TRANS_NOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEX1EUR1Null() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXP_PRINT.EX1EUR1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEX1EUR1Null()
            Me(Me.tableTBL_VEXP_PRINT.EX1EUR1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATEDOCDOUANENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXP_PRINT.DATEDOCDOUANEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATEDOCDOUANENull()
            Me(Me.tableTBL_VEXP_PRINT.DATEDOCDOUANEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsINVOICENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXP_PRINT.INVOICEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetINVOICENull()
            Me(Me.tableTBL_VEXP_PRINT.INVOICEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAWBNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VEXP_PRINT.AWBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAWBNull()
            Me(Me.tableTBL_VEXP_PRINT.AWBColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_INFOSSITE_PRINTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_INFOSSITE_PRINTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_INFOSSITE_PRINTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_INFOSSITE_PRINTRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_VCOORD_OUTLET_FOR_PRINTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_VCOORD_OUTLET_FOR_PRINTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_VCOORD_OUTLET_FOR_PRINTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_VCOORD_OUTLET_FOR_PRINTRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_VCMDCLIENT_DELIVERYADRESS_PRINTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_VCMDCLIENT_DELIVERYADRESS_PRINTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_VCMDCLIENT_DELIVERYADRESS_PRINTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_VCMDCLIENT_DELIVERYADRESS_PRINTRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_VLGNS_PRINTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_VLGNS_PRINTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_VLGNS_PRINTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_VLGNS_PRINTRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class TBL_VEXP_PRINTRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As TBL_VEXP_PRINTRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As TBL_VEXP_PRINTRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As TBL_VEXP_PRINTRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    Public Delegate Sub TBL_INFOSSITE_PRINTRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_INFOSSITE_PRINTRowChangeEvent)
    
    Public Delegate Sub TBL_VCOORD_OUTLET_FOR_PRINTRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_VCOORD_OUTLET_FOR_PRINTRowChangeEvent)
    
    Public Delegate Sub TBL_VCMDCLIENT_DELIVERYADRESS_PRINTRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_VCMDCLIENT_DELIVERYADRESS_PRINTRowChangeEvent)
    
    Public Delegate Sub TBL_VLGNS_PRINTRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_VLGNS_PRINTRowChangeEvent)
    
    Public Delegate Sub TBL_VEXP_PRINTRowChangeEventHandler(ByVal sender As Object, ByVal e As TBL_VEXP_PRINTRowChangeEvent)
    
End Class
