Option Strict Off
Option Explicit On

Partial Public Class DTS_Rep_PrintRO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TBL_REP_LGNCMDFOURRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIXLABOR() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.PRIXLABORColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIXLABOR' dans la table 'TBL_REP_LGNCMDFOUR' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDFOUR.PRIXLABORColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PRIXSPARES() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.PRIXSPARESColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PRIXSPARES' dans la table 'TBL_REP_LGNCMDFOUR' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDFOUR.PRIXSPARESColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REPAIRTYPE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.REPAIRTYPEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REPAIRTYPE' dans la table 'TBL_REP_LGNCMDFOUR' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDFOUR.REPAIRTYPEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REASONFORREMOVAL() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_LGNCMDFOUR.REASONFORREMOVALColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REASONFORREMOVAL' dans la table 'TBL_REP_LGNCMDFOUR' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_LGNCMDFOUR.REASONFORREMOVALColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.IDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.IDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDOCPARENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.IDDOCPARENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDOCPARENTNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.IDDOCPARENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRANGNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.RANGColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRANGNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.RANGColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDREP_LGNCMDCLIENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.IDREP_LGNCMDCLIENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDREP_LGNCMDCLIENTNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.IDREP_LGNCMDCLIENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDREFNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.IDREFColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDREFNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.IDREFColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCONDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.IDCONDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCONDNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.IDCONDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEPOTRECENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.IDDEPOTRECEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEPOTRECENull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.IDDEPOTRECEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDINCOTERMNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.IDINCOTERMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDINCOTERMNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.IDINCOTERMColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTYTOREPAIRNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.QTYTOREPAIRColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTYTOREPAIRNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.QTYTOREPAIRColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIXUNITNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.PRIXUNITColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIXUNITNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.PRIXUNITColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDEVISENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.IDDEVISEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDEVISENull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.IDDEVISEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDELAISNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.DELAISColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDELAISNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.DELAISColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCOMMENTAIRENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.COMMENTAIREColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCOMMENTAIRENull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.COMMENTAIREColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumn1Null() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.Column1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumn1Null()
            Me(Me.tableTBL_REP_LGNCMDFOUR.Column1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Is_DATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.DATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Set_DATENull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.DATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspnNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.pnColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpnNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.pnColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDESCRIPTIONNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.DESCRIPTIONColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDESCRIPTIONNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.DESCRIPTIONColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTYENVOYENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.QTYENVOYEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTYENVOYENull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.QTYENVOYEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDREPAIRTYPENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.IDREPAIRTYPEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDREPAIRTYPENull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.IDREPAIRTYPEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsQTYRECEIVEDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.QTYRECEIVEDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetQTYRECEIVEDNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.QTYRECEIVEDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEXCHANGERATEDATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.EXCHANGERATEDATEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEXCHANGERATEDATENull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.EXCHANGERATEDATEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIXLABORNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.PRIXLABORColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIXLABORNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.PRIXLABORColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPRIXSPARESNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.PRIXSPARESColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPRIXSPARESNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.PRIXSPARESColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREPAIRTYPENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.REPAIRTYPEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREPAIRTYPENull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.REPAIRTYPEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsREASONFORREMOVALNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_LGNCMDFOUR.REASONFORREMOVALColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetREASONFORREMOVALNull()
            Me(Me.tableTBL_REP_LGNCMDFOUR.REASONFORREMOVALColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TBL_REP_CMDFOURRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_REP_CMDFOUR As TBL_REP_CMDFOURDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_REP_CMDFOUR = CType(Me.Table,TBL_REP_CMDFOURDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_REP_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMDOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.NUMDOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NUMDOC' dans la table 'TBL_REP_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.NUMDOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCRITICITE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.IDCRITICITEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCRITICITE' dans la table 'TBL_REP_CMDFOUR' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.IDCRITICITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDTIERS_REPAIRSHOP() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.IDTIERS_REPAIRSHOPColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDTIERS_REPAIRSHOP' dans la table 'TBL_REP_CMDFOUR' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.IDTIERS_REPAIRSHOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDSITE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.IDSITEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSITE' dans la table 'TBL_REP_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.IDSITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDSTATUT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.IDSTATUTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSTATUT' dans la table 'TBL_REP_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.IDSTATUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDNUMDOC() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.IDNUMDOCColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDNUMDOC' dans la table 'TBL_REP_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.IDNUMDOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDMODEPAIEMENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.IDMODEPAIEMENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDMODEPAIEMENT' dans la table 'TBL_REP_CMDFOUR' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.IDMODEPAIEMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDELAISPAIEMENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.IDDELAISPAIEMENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDELAISPAIEMENT' dans la table 'TBL_REP_CMDFOUR' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.IDDELAISPAIEMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDTVA() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.IDTVAColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDTVA' dans la table 'TBL_REP_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.IDTVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDEVISE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.IDDEVISEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEVISE' dans la table 'TBL_REP_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.IDDEVISEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMMENTAIRE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.COMMENTAIREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMMENTAIRE' dans la table 'TBL_REP_CMDFOUR' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.COMMENTAIREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REFREPAIRSHOP() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.REFREPAIRSHOPColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REFREPAIRSHOP' dans la table 'TBL_REP_CMDFOUR' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.REFREPAIRSHOPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ACCUSERECE() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.ACCUSERECEColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ACCUSERECE' dans la table 'TBL_REP_CMDFOUR' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.ACCUSERECEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATEACCRECE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.DATEACCRECEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATEACCRECE' dans la table 'TBL_REP_CMDFOUR' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.DATEACCRECEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATECMD() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.DATECMDColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATECMD' dans la table 'TBL_REP_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.DATECMDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATELIMITE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.DATELIMITEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATELIMITE' dans la table 'TBL_REP_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.DATELIMITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATEECHEANCE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_REP_CMDFOUR.DATEECHEANCEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATEECHEANCE' dans la table 'TBL_REP_CMDFOUR' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_REP_CMDFOUR.DATEECHEANCEColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
