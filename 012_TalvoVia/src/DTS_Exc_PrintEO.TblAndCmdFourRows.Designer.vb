Option Strict Off
Option Explicit On

Partial Public Class DTS_Exc_PrintEO
    Inherits Global.System.Data.DataSet
    
    Partial Public Class TBL_VCOORD_OUTLET_FOR_PRINTRow
        Inherits Global.System.Data.DataRow
        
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
    Public Class TBLRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL As TBLDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL = CType(Me.Table,TBLDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MAIL() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL.MAILColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'MAIL' dans la table 'TBL' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL.MAILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property INITIALEANDNAME() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL.INITIALEANDNAMEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'INITIALEANDNAME' dans la table 'TBL' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL.INITIALEANDNAMEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMAILNull() As Boolean
            Return Me.IsNull(Me.tableTBL.MAILColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMAILNull()
            Me(Me.tableTBL.MAILColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsINITIALEANDNAMENull() As Boolean
            Return Me.IsNull(Me.tableTBL.INITIALEANDNAMEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetINITIALEANDNAMENull()
            Me(Me.tableTBL.INITIALEANDNAMEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TBL_EXC_CMDFOURRow
        Inherits Global.System.Data.DataRow
        
        Private tableTBL_EXC_CMDFOUR As TBL_EXC_CMDFOURDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_EXC_CMDFOUR = CType(Me.Table,TBL_EXC_CMDFOURDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NUMDOC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.NUMDOCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NUMDOC' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.NUMDOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCRITICITE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDCRITICITEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCRITICITE' dans la table 'TBL_EXC_CMDFOUR' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.IDCRITICITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDTIERS_FOUR() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDTIERS_FOURColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDTIERS_FOUR' dans la table 'TBL_EXC_CMDFOUR' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.IDTIERS_FOURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDSITE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDSITEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSITE' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.IDSITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDSTATUT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDSTATUTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSTATUT' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.IDSTATUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDNUMDOC() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDNUMDOCColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDNUMDOC' dans la table 'TBL_EXC_CMDFOUR' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.IDNUMDOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDMODEPAIEMENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDMODEPAIEMENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDMODEPAIEMENT' dans la table 'TBL_EXC_CMDFOUR' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.IDMODEPAIEMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDELAISPAIEMENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDDELAISPAIEMENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDELAISPAIEMENT' dans la table 'TBL_EXC_CMDFOUR' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.IDDELAISPAIEMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDTVA() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDTVAColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDTVA' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.IDTVAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDEVISE() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDDEVISEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDEVISE' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.IDDEVISEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property COMMENT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.COMMENTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMMENT' dans la table 'TBL_EXC_CMDFOUR' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.COMMENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property REFFOUR() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.REFFOURColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'REFFOUR' dans la table 'TBL_EXC_CMDFOUR' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.REFFOURColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATECMD() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.DATECMDColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATECMD' dans la table 'TBL_EXC_CMDFOUR' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.DATECMDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATELIMITE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.DATELIMITEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATELIMITE' dans la table 'TBL_EXC_CMDFOUR' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.DATELIMITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DATEECHEANCE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.DATEECHEANCEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATEECHEANCE' dans la table 'TBL_EXC_CMDFOUR' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.DATEECHEANCEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDUSER_DOC() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDUSER_DOCColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDUSER_DOC' dans la table 'TBL_EXC_CMDFOUR' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.IDUSER_DOCColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDUSER_STATUT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDUSER_STATUTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDUSER_STATUT' dans la table 'TBL_EXC_CMDFOUR' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.IDUSER_STATUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DSTOCUSTOMER() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.DSTOCUSTOMERColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DSTOCUSTOMER' dans la table 'TBL_EXC_CMDFOUR' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.DSTOCUSTOMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDEXC_CMDCLIENT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDEXC_CMDCLIENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDEXC_CMDCLIENT' dans la table 'TBL_EXC_CMDFOUR' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.IDEXC_CMDCLIENTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property user_doc() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.user_docColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'user_doc' dans la table 'TBL_EXC_CMDFOUR' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.user_docColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property user_statut() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.user_statutColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'user_statut' dans la table 'TBL_EXC_CMDFOUR' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.user_statutColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ID() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ID' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDFORMAT() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.IDFORMATColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDFORMAT' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.IDFORMATColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CRITICITE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.CRITICITEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CRITICITE' dans la table 'TBL_EXC_CMDFOUR' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.CRITICITEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property STATUT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.STATUTColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'STATUT' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.STATUTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CODE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.CODEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CODE' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.CODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NOM() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.NOMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOM' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.NOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TITRE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.TITREColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TITRE' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.TITREColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TOTALHT() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableTBL_EXC_CMDFOUR.TOTALHTColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TOTALHT' dans la table 'TBL_EXC_CMDFOUR' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDFOUR.TOTALHTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.NUMDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUMDOCNull()
            Me(Me.tableTBL_EXC_CMDFOUR.NUMDOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDCRITICITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDCRITICITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDCRITICITENull()
            Me(Me.tableTBL_EXC_CMDFOUR.IDCRITICITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDTIERS_FOURNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDTIERS_FOURColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDTIERS_FOURNull()
            Me(Me.tableTBL_EXC_CMDFOUR.IDTIERS_FOURColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDSITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDSITEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDSITENull()
            Me(Me.tableTBL_EXC_CMDFOUR.IDSITEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDSTATUTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDSTATUTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDSTATUTNull()
            Me(Me.tableTBL_EXC_CMDFOUR.IDSTATUTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDNUMDOCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDNUMDOCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDNUMDOCNull()
            Me(Me.tableTBL_EXC_CMDFOUR.IDNUMDOCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDMODEPAIEMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDMODEPAIEMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDMODEPAIEMENTNull()
            Me(Me.tableTBL_EXC_CMDFOUR.IDMODEPAIEMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDDELAISPAIEMENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDDELAISPAIEMENTColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIDDELAISPAIEMENTNull()
            Me(Me.tableTBL_EXC_CMDFOUR.IDDELAISPAIEMENTColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIDTVANull() As Boolean
            Return Me.IsNull(Me.tableTBL_EXC_CMDFOUR.IDTVAColumn)
        End Function
        
    End Class
    
End Class
