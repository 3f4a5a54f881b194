Option Strict Off
Option Explicit On

Partial Public Class DTS_Exc_PrintEO
    Inherits Global.System.Data.DataSet

    Partial Public Class TBL_REP_INFOSTRANSITAIRERow
        Inherits Global.System.Data.DataRow

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDDOCPARENT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_INFOSTRANSITAIRE.IDDOCPARENTColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDOCPARENT' dans la table 'TBL_REP_INFOSTRANSITAIRE' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_INFOSTRANSITAIRE.IDDOCPARENTColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDTIERS_TRANSITAIRE() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_INFOSTRANSITAIRE.IDTIERS_TRANSITAIREColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDTIERS_TRANSITAIRE' dans la table 'TBL_REP_INFOSTRANSITAIR"& _ 
                            "E' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_INFOSTRANSITAIRE.IDTIERS_TRANSITAIREColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NOMSITE() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_INFOSTRANSITAIRE.NOMSITEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOMSITE' dans la table 'TBL_REP_INFOSTRANSITAIRE' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_INFOSTRANSITAIRE.NOMSITEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ADRESSE1() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_INFOSTRANSITAIRE.ADRESSE1Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ADRESSE1' dans la table 'TBL_REP_INFOSTRANSITAIRE' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_INFOSTRANSITAIRE.ADRESSE1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ADRESSE2() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_INFOSTRANSITAIRE.ADRESSE2Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ADRESSE2' dans la table 'TBL_REP_INFOSTRANSITAIRE' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_INFOSTRANSITAIRE.ADRESSE2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ADRESSE3() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_INFOSTRANSITAIRE.ADRESSE3Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ADRESSE3' dans la table 'TBL_REP_INFOSTRANSITAIRE' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_INFOSTRANSITAIRE.ADRESSE3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ZC() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_INFOSTRANSITAIRE.ZCColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ZC' dans la table 'TBL_REP_INFOSTRANSITAIRE' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_INFOSTRANSITAIRE.ZCColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property VILLE() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_INFOSTRANSITAIRE.VILLEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'VILLE' dans la table 'TBL_REP_INFOSTRANSITAIRE' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_INFOSTRANSITAIRE.VILLEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ETAT() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_INFOSTRANSITAIRE.ETATColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ETAT' dans la table 'TBL_REP_INFOSTRANSITAIRE' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_INFOSTRANSITAIRE.ETATColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDPAYS() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_INFOSTRANSITAIRE.IDPAYSColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDPAYS' dans la table 'TBL_REP_INFOSTRANSITAIRE' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tableTBL_REP_INFOSTRANSITAIRE.IDPAYSColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property TEL() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_INFOSTRANSITAIRE.TELColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TEL' dans la table 'TBL_REP_INFOSTRANSITAIRE' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_INFOSTRANSITAIRE.TELColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property FAX() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_INFOSTRANSITAIRE.FAXColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FAX' dans la table 'TBL_REP_INFOSTRANSITAIRE' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_INFOSTRANSITAIRE.FAXColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property MAIL() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_INFOSTRANSITAIRE.MAILColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'MAIL' dans la table 'TBL_REP_INFOSTRANSITAIRE' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_INFOSTRANSITAIRE.MAILColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Column1() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_INFOSTRANSITAIRE.Column1Column), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Column1' dans la table 'TBL_REP_INFOSTRANSITAIRE' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_INFOSTRANSITAIRE.Column1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property _DATE() As Date
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_INFOSTRANSITAIRE.DATEColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DATE' dans la table 'TBL_REP_INFOSTRANSITAIRE' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableTBL_REP_INFOSTRANSITAIRE.DATEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property PAYS() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_INFOSTRANSITAIRE.PAYSColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PAYS' dans la table 'TBL_REP_INFOSTRANSITAIRE' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_INFOSTRANSITAIRE.PAYSColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property COMPTE() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_REP_INFOSTRANSITAIRE.COMPTEColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'COMPTE' dans la table 'TBL_REP_INFOSTRANSITAIRE' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tableTBL_REP_INFOSTRANSITAIRE.COMPTEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_INFOSTRANSITAIRE.IDColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDNull()
            Me(Me.tableTBL_REP_INFOSTRANSITAIRE.IDColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDDOCPARENTNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_INFOSTRANSITAIRE.IDDOCPARENTColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDDOCPARENTNull()
            Me(Me.tableTBL_REP_INFOSTRANSITAIRE.IDDOCPARENTColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDTIERS_TRANSITAIRENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_INFOSTRANSITAIRE.IDTIERS_TRANSITAIREColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDTIERS_TRANSITAIRENull()
            Me(Me.tableTBL_REP_INFOSTRANSITAIRE.IDTIERS_TRANSITAIREColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsNOMSITENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_INFOSTRANSITAIRE.NOMSITEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetNOMSITENull()
            Me(Me.tableTBL_REP_INFOSTRANSITAIRE.NOMSITEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsADRESSE1Null() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_INFOSTRANSITAIRE.ADRESSE1Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetADRESSE1Null()
            Me(Me.tableTBL_REP_INFOSTRANSITAIRE.ADRESSE1Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsADRESSE2Null() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_INFOSTRANSITAIRE.ADRESSE2Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetADRESSE2Null()
            Me(Me.tableTBL_REP_INFOSTRANSITAIRE.ADRESSE2Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsADRESSE3Null() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_INFOSTRANSITAIRE.ADRESSE3Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetADRESSE3Null()
            Me(Me.tableTBL_REP_INFOSTRANSITAIRE.ADRESSE3Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsZCNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_INFOSTRANSITAIRE.ZCColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetZCNull()
            Me(Me.tableTBL_REP_INFOSTRANSITAIRE.ZCColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsVILLENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_INFOSTRANSITAIRE.VILLEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetVILLENull()
            Me(Me.tableTBL_REP_INFOSTRANSITAIRE.VILLEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsETATNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_INFOSTRANSITAIRE.ETATColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetETATNull()
            Me(Me.tableTBL_REP_INFOSTRANSITAIRE.ETATColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsIDPAYSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_INFOSTRANSITAIRE.IDPAYSColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetIDPAYSNull()
            Me(Me.tableTBL_REP_INFOSTRANSITAIRE.IDPAYSColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsTELNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_INFOSTRANSITAIRE.TELColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetTELNull()
            Me(Me.tableTBL_REP_INFOSTRANSITAIRE.TELColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsFAXNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_INFOSTRANSITAIRE.FAXColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetFAXNull()
            Me(Me.tableTBL_REP_INFOSTRANSITAIRE.FAXColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsMAILNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_INFOSTRANSITAIRE.MAILColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetMAILNull()
            Me(Me.tableTBL_REP_INFOSTRANSITAIRE.MAILColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsColumn1Null() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_INFOSTRANSITAIRE.Column1Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetColumn1Null()
            Me(Me.tableTBL_REP_INFOSTRANSITAIRE.Column1Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Is_DATENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_INFOSTRANSITAIRE.DATEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Set_DATENull()
            Me(Me.tableTBL_REP_INFOSTRANSITAIRE.DATEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsPAYSNull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_INFOSTRANSITAIRE.PAYSColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetPAYSNull()
            Me(Me.tableTBL_REP_INFOSTRANSITAIRE.PAYSColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsCOMPTENull() As Boolean
            Return Me.IsNull(Me.tableTBL_REP_INFOSTRANSITAIRE.COMPTEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetCOMPTENull()
            Me(Me.tableTBL_REP_INFOSTRANSITAIRE.COMPTEColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Partial Public Class TBL_InfoRepairRow
        Inherits Global.System.Data.DataRow

        Private tableTBL_InfoRepair As TBL_InfoRepairDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_InfoRepair = CType(Me.Table,TBL_InfoRepairDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDTable() As Integer
            Get
                Return CType(Me(Me.tableTBL_InfoRepair.IDTableColumn),Integer)
            End Get
            Set
                Me(Me.tableTBL_InfoRepair.IDTableColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property NOMSITE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoRepair.NOMSITEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NOMSITE' dans la table 'TBL_InfoRepair' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoRepair.NOMSITEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ADRESSE1() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoRepair.ADRESSE1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ADRESSE1' dans la table 'TBL_InfoRepair' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoRepair.ADRESSE1Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ADRESSE2() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoRepair.ADRESSE2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ADRESSE2' dans la table 'TBL_InfoRepair' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoRepair.ADRESSE2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ADRESSE3() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoRepair.ADRESSE3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ADRESSE3' dans la table 'TBL_InfoRepair' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoRepair.ADRESSE3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ZC() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoRepair.ZCColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ZC' dans la table 'TBL_InfoRepair' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoRepair.ZCColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property VILLE() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoRepair.VILLEColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'VILLE' dans la table 'TBL_InfoRepair' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoRepair.VILLEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ETAT() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoRepair.ETATColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ETAT' dans la table 'TBL_InfoRepair' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoRepair.ETATColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property IDPAYS() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoRepair.IDPAYSColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDPAYS' dans la table 'TBL_InfoRepair' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoRepair.IDPAYSColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property TEL() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoRepair.TELColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'TEL' dans la table 'TBL_InfoRepair' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoRepair.TELColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property FAX() As String
            Get
                Try 
                    Return CType(Me(Me.tableTBL_InfoRepair.FAXColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FAX' dans la table 'TBL_InfoRepair' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_InfoRepair.FAXColumn) = value
            End Set
        End Property

    End Class

End Class
