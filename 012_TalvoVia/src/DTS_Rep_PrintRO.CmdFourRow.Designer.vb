Option Strict Off
Option Explicit On

Partial Public Class DTS_Rep_PrintRO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TBL_REP_CMDFOURRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATECLOTURE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.DATECLOTUREColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATECLOTURE' dans la table 'TBL_REP_CMDFOUR' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.DATECLOTUREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDUSER_DOC() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.IDUSER_DOCColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDUSER_DOC' dans la table 'TBL_REP_CMDFOUR' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.IDUSER_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDUSER_STATUT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.IDUSER_STATUTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDUSER_STATUT' dans la table 'TBL_REP_CMDFOUR' est"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.IDUSER_STATUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property USER() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.USERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'USER' dans la table 'TBL_REP_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.USERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property _DATE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.DATEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATE' dans la table 'TBL_REP_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.DATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property user_doc() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.user_docColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'user_doc' dans la table 'TBL_REP_CMDFOUR' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.user_docColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property user_statut() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.user_statutColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'user_statut' dans la table 'TBL_REP_CMDFOUR' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.user_statutColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDFORMAT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.IDFORMATColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDFORMAT' dans la table 'TBL_REP_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.IDFORMATColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDREP_CMDCLIENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.IDREP_CMDCLIENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDREP_CMDCLIENT' dans la table 'TBL_REP_CMDFOUR' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.IDREP_CMDCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property STATUT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.STATUTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'STATUT' dans la table 'TBL_REP_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.STATUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCHOIXCLIENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.IDCHOIXCLIENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCHOIXCLIENT' dans la table 'TBL_REP_CMDFOUR' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.IDCHOIXCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TEARDOWNREPORT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.TEARDOWNREPORTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TEARDOWNREPORT' dans la table 'TBL_REP_CMDFOUR' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.TEARDOWNREPORTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DSToCustomer() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.DSToCustomerColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DSToCustomer' dans la table 'TBL_REP_CMDFOUR' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.DSToCustomerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CRITICITE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.CRITICITEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CRITICITE' dans la table 'TBL_REP_CMDFOUR' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.CRITICITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property User_statut_mail() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.User_statut_mailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'User_statut_mail' dans la table 'TBL_REP_CMDFOUR' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.User_statut_mailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.CODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CODE' dans la table 'TBL_REP_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.CODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOM() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.NOMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOM' dans la table 'TBL_REP_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.NOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tableTBL_REP_CMDFOUR.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.NUMDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMDOCNull()
            Me(Me.tableTBL_REP_CMDFOUR.NUMDOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCRITICITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.IDCRITICITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCRITICITENull()
            Me(Me.tableTBL_REP_CMDFOUR.IDCRITICITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDTIERS_REPAIRSHOPNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.IDTIERS_REPAIRSHOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDTIERS_REPAIRSHOPNull()
            Me(Me.tableTBL_REP_CMDFOUR.IDTIERS_REPAIRSHOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDSITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.IDSITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDSITENull()
            Me(Me.tableTBL_REP_CMDFOUR.IDSITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDSTATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.IDSTATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDSTATUTNull()
            Me(Me.tableTBL_REP_CMDFOUR.IDSTATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.IDNUMDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNUMDOCNull()
            Me(Me.tableTBL_REP_CMDFOUR.IDNUMDOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDMODEPAIEMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.IDMODEPAIEMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDMODEPAIEMENTNull()
            Me(Me.tableTBL_REP_CMDFOUR.IDMODEPAIEMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDELAISPAIEMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.IDDELAISPAIEMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDELAISPAIEMENTNull()
            Me(Me.tableTBL_REP_CMDFOUR.IDDELAISPAIEMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDTVANull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.IDTVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDTVANull()
            Me(Me.tableTBL_REP_CMDFOUR.IDTVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEVISENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.IDDEVISEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEVISENull()
            Me(Me.tableTBL_REP_CMDFOUR.IDDEVISEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMMENTAIRENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.COMMENTAIREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMMENTAIRENull()
            Me(Me.tableTBL_REP_CMDFOUR.COMMENTAIREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREFREPAIRSHOPNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.REFREPAIRSHOPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREFREPAIRSHOPNull()
            Me(Me.tableTBL_REP_CMDFOUR.REFREPAIRSHOPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsACCUSERECENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.ACCUSERECEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetACCUSERECENull()
            Me(Me.tableTBL_REP_CMDFOUR.ACCUSERECEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATEACCRECENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.DATEACCRECEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATEACCRECENull()
            Me(Me.tableTBL_REP_CMDFOUR.DATEACCRECEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATECMDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.DATECMDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATECMDNull()
            Me(Me.tableTBL_REP_CMDFOUR.DATECMDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATELIMITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.DATELIMITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATELIMITENull()
            Me(Me.tableTBL_REP_CMDFOUR.DATELIMITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATEECHEANCENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.DATEECHEANCEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATEECHEANCENull()
            Me(Me.tableTBL_REP_CMDFOUR.DATEECHEANCEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATECLOTURENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.DATECLOTUREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATECLOTURENull()
            Me(Me.tableTBL_REP_CMDFOUR.DATECLOTUREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDUSER_DOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.IDUSER_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDUSER_DOCNull()
            Me(Me.tableTBL_REP_CMDFOUR.IDUSER_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDUSER_STATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.IDUSER_STATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDUSER_STATUTNull()
            Me(Me.tableTBL_REP_CMDFOUR.IDUSER_STATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUSERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.USERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUSERNull()
            Me(Me.tableTBL_REP_CMDFOUR.USERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_DATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.DATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_DATENull()
            Me(Me.tableTBL_REP_CMDFOUR.DATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isuser_docNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.user_docColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setuser_docNull()
            Me(Me.tableTBL_REP_CMDFOUR.user_docColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isuser_statutNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.user_statutColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setuser_statutNull()
            Me(Me.tableTBL_REP_CMDFOUR.user_statutColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDFORMATNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.IDFORMATColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDFORMATNull()
            Me(Me.tableTBL_REP_CMDFOUR.IDFORMATColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDREP_CMDCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.IDREP_CMDCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDREP_CMDCLIENTNull()
            Me(Me.tableTBL_REP_CMDFOUR.IDREP_CMDCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSTATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.STATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSTATUTNull()
            Me(Me.tableTBL_REP_CMDFOUR.STATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCHOIXCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.IDCHOIXCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCHOIXCLIENTNull()
            Me(Me.tableTBL_REP_CMDFOUR.IDCHOIXCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTEARDOWNREPORTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.TEARDOWNREPORTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTEARDOWNREPORTNull()
            Me(Me.tableTBL_REP_CMDFOUR.TEARDOWNREPORTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDSToCustomerNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.DSToCustomerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDSToCustomerNull()
            Me(Me.tableTBL_REP_CMDFOUR.DSToCustomerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCRITICITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.CRITICITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCRITICITENull()
            Me(Me.tableTBL_REP_CMDFOUR.CRITICITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUser_statut_mailNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.User_statut_mailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUser_statut_mailNull()
            Me(Me.tableTBL_REP_CMDFOUR.User_statut_mailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.CODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODENull()
            Me(Me.tableTBL_REP_CMDFOUR.CODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_CMDFOUR.NOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMNull()
            Me(Me.tableTBL_REP_CMDFOUR.NOMColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TBL_InfoRepairRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_InfoRepair As TBL_InfoRepairDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_InfoRepair = CType(Me.Table,TBL_InfoRepairDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDTable() As Integer
            Get
                Return CType(Me(Me.tableTBL_InfoRepair.IDTableColumn),Integer)
            End Get
            Set
                Me(Me.tableTBL_InfoRepair.IDTableColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
