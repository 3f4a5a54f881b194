Partial Public Class DTS_Exc_PrintEO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TBL_EXC_CMDFOURRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDTVANull()
            Me(Me.tableTBL_EXC_CMDFOUR.IDTVAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEVISENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDDEVISEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEVISENull()
            Me(Me.tableTBL_EXC_CMDFOUR.IDDEVISEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.COMMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMMENTNull()
            Me(Me.tableTBL_EXC_CMDFOUR.COMMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREFFOURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.REFFOURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREFFOURNull()
            Me(Me.tableTBL_EXC_CMDFOUR.REFFOURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATECMDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.DATECMDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATECMDNull()
            Me(Me.tableTBL_EXC_CMDFOUR.DATECMDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATELIMITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.DATELIMITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATELIMITENull()
            Me(Me.tableTBL_EXC_CMDFOUR.DATELIMITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDATEECHEANCENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.DATEECHEANCEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDATEECHEANCENull()
            Me(Me.tableTBL_EXC_CMDFOUR.DATEECHEANCEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDUSER_DOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDUSER_DOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDUSER_DOCNull()
            Me(Me.tableTBL_EXC_CMDFOUR.IDUSER_DOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDUSER_STATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDUSER_STATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDUSER_STATUTNull()
            Me(Me.tableTBL_EXC_CMDFOUR.IDUSER_STATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDSTOCUSTOMERNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.DSTOCUSTOMERColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDSTOCUSTOMERNull()
            Me(Me.tableTBL_EXC_CMDFOUR.DSTOCUSTOMERColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDEXC_CMDCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDEXC_CMDCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDEXC_CMDCLIENTNull()
            Me(Me.tableTBL_EXC_CMDFOUR.IDEXC_CMDCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isuser_docNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.user_docColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setuser_docNull()
            Me(Me.tableTBL_EXC_CMDFOUR.user_docColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isuser_statutNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.user_statutColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setuser_statutNull()
            Me(Me.tableTBL_EXC_CMDFOUR.user_statutColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tableTBL_EXC_CMDFOUR.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDFORMATNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDFORMATColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDFORMATNull()
            Me(Me.tableTBL_EXC_CMDFOUR.IDFORMATColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCRITICITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.CRITICITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCRITICITENull()
            Me(Me.tableTBL_EXC_CMDFOUR.CRITICITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSTATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.STATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSTATUTNull()
            Me(Me.tableTBL_EXC_CMDFOUR.STATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCODENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.CODEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCODENull()
            Me(Me.tableTBL_EXC_CMDFOUR.CODEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNOMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.NOMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNOMNull()
            Me(Me.tableTBL_EXC_CMDFOUR.NOMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTITRENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.TITREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTITRENull()
            Me(Me.tableTBL_EXC_CMDFOUR.TITREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTOTALHTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.TOTALHTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTOTALHTNull()
            Me(Me.tableTBL_EXC_CMDFOUR.TOTALHTColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TBL_EXC_LGNCMDFOURRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_EXC_LGNCMDFOUR As TBL_EXC_LGNCMDFOURDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_EXC_LGNCMDFOUR = CType(Me.Table,TBL_EXC_LGNCMDFOURDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_EXC_LGNCMDFOUR' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDREF() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.IDREFColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDREF' dans la table 'TBL_EXC_LGNCMDFOUR' est DBNull.",  _
                            e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.IDREFColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCOND() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.IDCONDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCOND' dans la table 'TBL_EXC_LGNCMDFOUR' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.IDCONDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDEPOTRECE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.IDDEPOTRECEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEPOTRECE' dans la table 'TBL_EXC_LGNCMDFOUR' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.IDDEPOTRECEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDINCOTERM() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.IDINCOTERMColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDINCOTERM' dans la table 'TBL_EXC_LGNCMDFOUR' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.IDINCOTERMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDEVISE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.IDDEVISEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEVISE' dans la table 'TBL_EXC_LGNCMDFOUR' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.IDDEVISEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMMENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.COMMENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMMENT' dans la table 'TBL_EXC_LGNCMDFOUR' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.COMMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EXCHANGERATEDATE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.EXCHANGERATEDATEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'EXCHANGERATEDATE' dans la table 'TBL_EXC_LGNCMDFOUR' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.EXCHANGERATEDATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIXEXCHANGE() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.PRIXEXCHANGEColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIXEXCHANGE' dans la table 'TBL_EXC_LGNCMDFOUR' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.PRIXEXCHANGEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDEXC_LGNCMDCLIENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.IDEXC_LGNCMDCLIENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDEXC_LGNCMDCLIENT' dans la table 'TBL_EXC_LGNCMDFOUR' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.IDEXC_LGNCMDCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PN() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.PNColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PN' dans la table 'TBL_EXC_LGNCMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.PNColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DESCRIPTION() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.DESCRIPTIONColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DESCRIPTION' dans la table 'TBL_EXC_LGNCMDFOUR' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.DESCRIPTIONColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCONDRECEIVING() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.IDCONDRECEIVINGColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCONDRECEIVING' dans la table 'TBL_EXC_LGNCMDFOUR' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.IDCONDRECEIVINGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CONDRECEIVING() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.CONDRECEIVINGColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CONDRECEIVING' dans la table 'TBL_EXC_LGNCMDFOUR' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.CONDRECEIVINGColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COND() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.CONDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COND' dans la table 'TBL_EXC_LGNCMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.CONDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DEVISE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_LGNCMDFOUR.DEVISEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DEVISE' dans la table 'TBL_EXC_LGNCMDFOUR' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_LGNCMDFOUR.DEVISEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDREFNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.IDREFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDREFNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.IDREFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCONDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.IDCONDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCONDNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.IDCONDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEPOTRECENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.IDDEPOTRECEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEPOTRECENull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.IDDEPOTRECEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDINCOTERMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.IDINCOTERMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDINCOTERMNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.IDINCOTERMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEVISENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.IDDEVISEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEVISENull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.IDDEVISEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.COMMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMMENTNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.COMMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEXCHANGERATEDATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.EXCHANGERATEDATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEXCHANGERATEDATENull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.EXCHANGERATEDATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIXEXCHANGENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.PRIXEXCHANGEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIXEXCHANGENull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.PRIXEXCHANGEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDEXC_LGNCMDCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.IDEXC_LGNCMDCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDEXC_LGNCMDCLIENTNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.IDEXC_LGNCMDCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPNNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.PNColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPNNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.PNColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIPTIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.DESCRIPTIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIPTIONNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.DESCRIPTIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCONDRECEIVINGNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.IDCONDRECEIVINGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCONDRECEIVINGNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.IDCONDRECEIVINGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONDRECEIVINGNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.CONDRECEIVINGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONDRECEIVINGNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.CONDRECEIVINGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCONDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_LGNCMDFOUR.CONDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCONDNull()
            Me(Me.tableTBL_EXC_LGNCMDFOUR.CONDColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
End Class
