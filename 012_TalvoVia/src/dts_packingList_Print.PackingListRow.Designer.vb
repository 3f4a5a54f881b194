Partial Public Class dts_packingList_Print
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TBL_PACKINGLISTRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATEPACKING() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.DATEPACKINGColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATEPACKING' dans la table 'TBL_PACKINGLIST' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.DATEPACKINGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NBBOITE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.NBBOITEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NBBOITE' dans la table 'TBL_PACKINGLIST' est DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.NBBOITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALGROSSWEIGHT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.TOTALGROSSWEIGHTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TOTALGROSSWEIGHT' dans la table 'TBL_PACKINGLIST' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.TOTALGROSSWEIGHTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIPTION() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.DESCRIPTIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DESCRIPTION' dans la table 'TBL_PACKINGLIST' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.DESCRIPTIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMCONTRAT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.NUMCONTRATColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NUMCONTRAT' dans la table 'TBL_PACKINGLIST' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.NUMCONTRATColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMMENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.COMMENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMMENT' dans la table 'TBL_PACKINGLIST' est DBNull.", _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.COMMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property USER_CREATEUR() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.USER_CREATEURColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'USER_CREATEUR' dans la table 'TBL_PACKINGLIST' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.USER_CREATEURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_PACKINGLIST' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property INCOTERMS() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.INCOTERMSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'INCOTERMS' dans la table 'TBL_PACKINGLIST' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.INCOTERMSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCLIENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.IDCLIENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCLIENT' dans la table 'TBL_PACKINGLIST' est DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.IDCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDSITE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.IDSITEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSITE' dans la table 'TBL_PACKINGLIST' est DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.IDSITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CLIENTCODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.CLIENTCODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CLIENTCODE' dans la table 'TBL_PACKINGLIST' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.CLIENTCODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALNETWEIGHT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.TOTALNETWEIGHTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TOTALNETWEIGHT' dans la table 'TBL_PACKINGLIST' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.TOTALNETWEIGHTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UNITEPOIDS() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.UNITEPOIDSColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'UNITEPOIDS' dans la table 'TBL_PACKINGLIST' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.UNITEPOIDSColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CLIENTNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.CLIENTNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CLIENTNAME' dans la table 'TBL_PACKINGLIST' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.CLIENTNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CARDBOARD() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.CARDBOARDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CARDBOARD' dans la table 'TBL_PACKINGLIST' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.CARDBOARDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WOODEN() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.WOODENColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'WOODEN' dans la table 'TBL_PACKINGLIST' est DBNull.", _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.WOODENColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PLASTIC() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.PLASTICColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PLASTIC' dans la table 'TBL_PACKINGLIST' est DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.PLASTICColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PALLET() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.PALLETColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PALLET' dans la table 'TBL_PACKINGLIST' est DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.PALLETColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOMPRINT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.NOMPRINTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOMPRINT' dans la table 'TBL_PACKINGLIST' est DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.NOMPRINTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMDOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_PACKINGLIST.NUMDOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NUMDOC' dans la table 'TBL_PACKINGLIST' est DBNull.", _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_PACKINGLIST.NUMDOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDUSER_CREATEURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.IDUSER_CREATEURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDUSER_CREATEURNull()
            Me(Me.tableTBL_PACKINGLIST.IDUSER_CREATEURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDUNITEPOIDSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.IDUNITEPOIDSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDUNITEPOIDSNull()
            Me(Me.tableTBL_PACKINGLIST.IDUNITEPOIDSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATEPACKINGNull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.DATEPACKINGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATEPACKINGNull()
            Me(Me.tableTBL_PACKINGLIST.DATEPACKINGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNBBOITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.NBBOITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNBBOITENull()
            Me(Me.tableTBL_PACKINGLIST.NBBOITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALGROSSWEIGHTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.TOTALGROSSWEIGHTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALGROSSWEIGHTNull()
            Me(Me.tableTBL_PACKINGLIST.TOTALGROSSWEIGHTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIPTIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.DESCRIPTIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIPTIONNull()
            Me(Me.tableTBL_PACKINGLIST.DESCRIPTIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMCONTRATNull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.NUMCONTRATColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMCONTRATNull()
            Me(Me.tableTBL_PACKINGLIST.NUMCONTRATColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.COMMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMMENTNull()
            Me(Me.tableTBL_PACKINGLIST.COMMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUSER_CREATEURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.USER_CREATEURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUSER_CREATEURNull()
            Me(Me.tableTBL_PACKINGLIST.USER_CREATEURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tableTBL_PACKINGLIST.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsINCOTERMSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.INCOTERMSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetINCOTERMSNull()
            Me(Me.tableTBL_PACKINGLIST.INCOTERMSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.IDCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCLIENTNull()
            Me(Me.tableTBL_PACKINGLIST.IDCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDSITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.IDSITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDSITENull()
            Me(Me.tableTBL_PACKINGLIST.IDSITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCLIENTCODENull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.CLIENTCODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCLIENTCODENull()
            Me(Me.tableTBL_PACKINGLIST.CLIENTCODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALNETWEIGHTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.TOTALNETWEIGHTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALNETWEIGHTNull()
            Me(Me.tableTBL_PACKINGLIST.TOTALNETWEIGHTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUNITEPOIDSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.UNITEPOIDSColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUNITEPOIDSNull()
            Me(Me.tableTBL_PACKINGLIST.UNITEPOIDSColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCLIENTNAMENull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.CLIENTNAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCLIENTNAMENull()
            Me(Me.tableTBL_PACKINGLIST.CLIENTNAMEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCARDBOARDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.CARDBOARDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCARDBOARDNull()
            Me(Me.tableTBL_PACKINGLIST.CARDBOARDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWOODENNull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.WOODENColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWOODENNull()
            Me(Me.tableTBL_PACKINGLIST.WOODENColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPLASTICNull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.PLASTICColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPLASTICNull()
            Me(Me.tableTBL_PACKINGLIST.PLASTICColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPALLETNull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.PALLETColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPALLETNull()
            Me(Me.tableTBL_PACKINGLIST.PALLETColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMPRINTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.NOMPRINTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMPRINTNull()
            Me(Me.tableTBL_PACKINGLIST.NOMPRINTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_PACKINGLIST.NUMDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMDOCNull()
            Me(Me.tableTBL_PACKINGLIST.NUMDOCColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TBL_VLGNEXPCLIENT_PKGRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_VLGNEXPCLIENT_PKG As TBL_VLGNEXPCLIENT_PKGDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_VLGNEXPCLIENT_PKG = CType(Me.Table,TBL_VLGNEXPCLIENT_PKGDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDLGNEXPCLIENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.IDLGNEXPCLIENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDLGNEXPCLIENT' dans la table 'TBL_VLGNEXPCLIENT_PKG' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.IDLGNEXPCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDEXP() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.IDEXPColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDEXP' dans la table 'TBL_VLGNEXPCLIENT_PKG' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.IDEXPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMEROPACKAGE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.NUMEROPACKAGEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NUMEROPACKAGE' dans la table 'TBL_VLGNEXPCLIENT_PKG' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.NUMEROPACKAGEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property INVOICE_NUMBER() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_VLGNEXPCLIENT_PKG.INVOICE_NUMBERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'INVOICE_NUMBER' dans la table 'TBL_VLGNEXPCLIENT_PKG' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_VLGNEXPCLIENT_PKG.INVOICE_NUMBERColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
