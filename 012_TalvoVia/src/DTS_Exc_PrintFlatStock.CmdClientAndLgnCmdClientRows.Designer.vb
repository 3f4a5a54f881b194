Option Strict Off
Option Explicit On

Partial Public Class DTS_Exc_PrintFlatStock
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TBL_EXC_CMDCLIENTRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBANETTENull()
            Me(Me.tableTBL_EXC_CMDCLIENT.BANETTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDFORMATNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDFORMATColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDFORMATNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDFORMATColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCUST_ACKNOWLEDGEMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.CUST_ACKNOWLEDGEMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCUST_ACKNOWLEDGEMENTNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.CUST_ACKNOWLEDGEMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREPAIRTYPENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.REPAIRTYPEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREPAIRTYPENull()
            Me(Me.tableTBL_EXC_CMDCLIENT.REPAIRTYPEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.CODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODENull()
            Me(Me.tableTBL_EXC_CMDCLIENT.CODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.NOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.NOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDEVISENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.DEVISEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDEVISENull()
            Me(Me.tableTBL_EXC_CMDCLIENT.DEVISEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTITRENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.TITREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTITRENull()
            Me(Me.tableTBL_EXC_CMDCLIENT.TITREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTVANull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.TVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTVANull()
            Me(Me.tableTBL_EXC_CMDCLIENT.TVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALHTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.TOTALHTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALHTNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.TOTALHTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALTTCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.TOTALTTCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALTTCNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.TOTALTTCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTVAVALUENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.TVAVALUEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTVAVALUENull()
            Me(Me.tableTBL_EXC_CMDCLIENT.TVAVALUEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TBL_EXC_LGNCMDCLIENTRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_EXC_LGNCMDCLIENT As TBL_EXC_LGNCMDCLIENTDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_EXC_LGNCMDCLIENT = CType(Me.Table,TBL_EXC_LGNCMDCLIENTDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDREF() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDREFColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDREF' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDREFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDEVISEA() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDDEVISEAColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEVISEA' dans la table 'TBL_EXC_LGNCMDCLIENT' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDDEVISEAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDEVISEV() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDDEVISEVColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEVISEV' dans la table 'TBL_EXC_LGNCMDCLIENT' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDDEVISEVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDINCOTERM() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDINCOTERMColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDINCOTERM' dans la table 'TBL_EXC_LGNCMDCLIENT' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDINCOTERMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDTIERS_FOUR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDTIERS_FOURColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDTIERS_FOUR' dans la table 'TBL_EXC_LGNCMDCLIENT' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDTIERS_FOURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDREPAIRTYPE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDREPAIRTYPEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDREPAIRTYPE' dans la table 'TBL_EXC_LGNCMDCLIENT' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDREPAIRTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIXUNITA() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.PRIXUNITAColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIXUNITA' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.PRIXUNITAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIXUNITV() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.PRIXUNITVColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIXUNITV' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.PRIXUNITVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMMENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.COMMENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMMENT' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.COMMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DELAY() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.DELAYColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DELAY' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.DELAYColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SNATTENDU() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.SNATTENDUColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SNATTENDU' dans la table 'TBL_EXC_LGNCMDCLIENT' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.SNATTENDUColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.PNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PN' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.PNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIPTION() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.DESCRIPTIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DESCRIPTION' dans la table 'TBL_EXC_LGNCMDCLIENT' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.DESCRIPTIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EXCHANGERATEDATE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.EXCHANGERATEDATEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'EXCHANGERATEDATE' dans la table 'TBL_EXC_LGNCMDCLIENT'"& _ 
                            " est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.EXCHANGERATEDATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDLGNE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDLGNEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDLGNE' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDLGNEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCOND() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDCONDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCOND' dans la table 'TBL_EXC_LGNCMDCLIENT' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDCONDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CONDITION() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.CONDITIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CONDITION' dans la table 'TBL_EXC_LGNCMDCLIENT' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.CONDITIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property INCOTERM() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDCLIENT.INCOTERMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'INCOTERM' dans la table 'TBL_EXC_LGNCMDCLIENT' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDCLIENT.INCOTERMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDREFNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.IDREFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDREFNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDREFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEVISEANull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.IDDEVISEAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEVISEANull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDDEVISEAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEVISEVNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.IDDEVISEVColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEVISEVNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDDEVISEVColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDINCOTERMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.IDINCOTERMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDINCOTERMNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDINCOTERMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDTIERS_FOURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.IDTIERS_FOURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDTIERS_FOURNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDTIERS_FOURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDREPAIRTYPENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.IDREPAIRTYPEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDREPAIRTYPENull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDREPAIRTYPEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIXUNITANull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.PRIXUNITAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIXUNITANull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.PRIXUNITAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIXUNITVNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.PRIXUNITVColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIXUNITVNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.PRIXUNITVColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.COMMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMMENTNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.COMMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDELAYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.DELAYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDELAYNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.DELAYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSNATTENDUNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.SNATTENDUColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSNATTENDUNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.SNATTENDUColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.PNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPNNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.PNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIPTIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.DESCRIPTIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIPTIONNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.DESCRIPTIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEXCHANGERATEDATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.EXCHANGERATEDATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEXCHANGERATEDATENull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.EXCHANGERATEDATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDLGNENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.IDLGNEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDLGNENull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDLGNEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCONDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.IDCONDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCONDNull()
            Me(Me.tableTBL_EXC_LGNCMDCLIENT.IDCONDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONDITIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDCLIENT.CONDITIONColumn)
        End Function
        
    End Class
    
End Class
