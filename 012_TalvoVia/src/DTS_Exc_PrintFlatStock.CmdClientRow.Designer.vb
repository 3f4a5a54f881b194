Partial Public Class DTS_Exc_PrintFlatStock
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TBL_EXC_CMDCLIENTRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMMENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.COMMENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMMENT' dans la table 'TBL_EXC_CMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.COMMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REFCUSTOMER() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.REFCUSTOMERColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REFCUSTOMER' dans la table 'TBL_EXC_CMDCLIENT' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.REFCUSTOMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATECMD() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.DATECMDColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATECMD' dans la table 'TBL_EXC_CMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.DATECMDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATERECEPTIONCMD() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.DATERECEPTIONCMDColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATERECEPTIONCMD' dans la table 'TBL_EXC_CMDCLIENT'"& _ 
                            " est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.DATERECEPTIONCMDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMDOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.NUMDOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NUMDOC' dans la table 'TBL_EXC_CMDCLIENT' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.NUMDOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DSTOCUSTOMER() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.DSTOCUSTOMERColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DSTOCUSTOMER' dans la table 'TBL_EXC_CMDCLIENT' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.DSTOCUSTOMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DSTOFOUR() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.DSTOFOURColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DSTOFOUR' dans la table 'TBL_EXC_CMDCLIENT' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.DSTOFOURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CRITICITE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.CRITICITEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CRITICITE' dans la table 'TBL_EXC_CMDCLIENT' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.CRITICITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property STATUT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.STATUTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'STATUT' dans la table 'TBL_EXC_CMDCLIENT' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.STATUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property USER_DOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.USER_DOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'USER_DOC' dans la table 'TBL_EXC_CMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.USER_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property USER_STATUT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.USER_STATUTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'USER_STATUT' dans la table 'TBL_EXC_CMDCLIENT' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.USER_STATUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BANETTE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.BANETTEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'BANETTE' dans la table 'TBL_EXC_CMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.BANETTEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_EXC_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDFORMAT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDFORMATColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDFORMAT' dans la table 'TBL_EXC_CMDCLIENT' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDFORMATColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CUST_ACKNOWLEDGEMENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.CUST_ACKNOWLEDGEMENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CUST_ACKNOWLEDGEMENT' dans la table 'TBL_EXC_CMDCLIE"& _ 
                            "NT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.CUST_ACKNOWLEDGEMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REPAIRTYPE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.REPAIRTYPEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REPAIRTYPE' dans la table 'TBL_EXC_CMDCLIENT' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.REPAIRTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.CODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CODE' dans la table 'TBL_EXC_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.CODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOM() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.NOMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOM' dans la table 'TBL_EXC_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.NOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DEVISE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.DEVISEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DEVISE' dans la table 'TBL_EXC_CMDCLIENT' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.DEVISEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TITRE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.TITREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TITRE' dans la table 'TBL_EXC_CMDCLIENT' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.TITREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TVA() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.TVAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TVA' dans la table 'TBL_EXC_CMDCLIENT' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.TVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALHT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.TOTALHTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TOTALHT' dans la table 'TBL_EXC_CMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.TOTALHTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALTTC() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.TOTALTTCColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TOTALTTC' dans la table 'TBL_EXC_CMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.TOTALTTCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TVAVALUE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.TVAVALUEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TVAVALUE' dans la table 'TBL_EXC_CMDCLIENT' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.TVAVALUEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCRITICITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDCRITICITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCRITICITENull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDCRITICITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDTIERS_CUSTOMERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDTIERS_CUSTOMERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDTIERS_CUSTOMERNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDTIERS_CUSTOMERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDOUTLETNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDOUTLETColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDOUTLETNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDOUTLETColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDSTATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDSTATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDSTATUTNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDSTATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDNUMDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNUMDOCNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDNUMDOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDMODEPAIEMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDMODEPAIEMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDMODEPAIEMENTNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDMODEPAIEMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDELAISPAIEMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDDELAISPAIEMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDELAISPAIEMENTNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDDELAISPAIEMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDTVANull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDTVAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDTVANull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDTVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCURRENCYNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDCURRENCYColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCURRENCYNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDCURRENCYColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDBANETTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDBANETTEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDBANETTENull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDBANETTEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDUSER_DOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDUSER_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDUSER_DOCNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDUSER_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDUSER_STATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDUSER_STATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDUSER_STATUTNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDUSER_STATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDEXCTYPENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.IDEXCTYPEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDEXCTYPENull()
            Me(Me.tableTBL_EXC_CMDCLIENT.IDEXCTYPEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.COMMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMMENTNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.COMMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREFCUSTOMERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.REFCUSTOMERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREFCUSTOMERNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.REFCUSTOMERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATECMDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.DATECMDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATECMDNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.DATECMDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATERECEPTIONCMDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.DATERECEPTIONCMDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATERECEPTIONCMDNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.DATERECEPTIONCMDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.NUMDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMDOCNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.NUMDOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDSTOCUSTOMERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.DSTOCUSTOMERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDSTOCUSTOMERNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.DSTOCUSTOMERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDSTOFOURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.DSTOFOURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDSTOFOURNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.DSTOFOURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCRITICITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.CRITICITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCRITICITENull()
            Me(Me.tableTBL_EXC_CMDCLIENT.CRITICITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSTATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.STATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSTATUTNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.STATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUSER_DOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.USER_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUSER_DOCNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.USER_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUSER_STATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.USER_STATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUSER_STATUTNull()
            Me(Me.tableTBL_EXC_CMDCLIENT.USER_STATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBANETTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDCLIENT.BANETTEColumn)
        End Function
        
    End Class
    
End Class
