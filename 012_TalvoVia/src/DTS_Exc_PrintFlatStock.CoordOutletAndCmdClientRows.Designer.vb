Partial Public Class DTS_Exc_PrintFlatStock
    Inherits Global.System.Data.DataSet

    Partial Public Class TBL_VCOORD_OUTLET_FOR_PRINTRow
        Inherits Global.System.Data.DataRow

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SIRET() As String
            Get
                Try
                    Return CType(Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.SIRETColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SIRET' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est" & _
                            " DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'APE' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est DB"& _
                            "Null.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'adresse2' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT" & _
                            "' est DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'adresse3' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT" & _
                            "' est DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'zc' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est DB"& _
                            "Null.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'etat' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est D"& _
                            "BNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'pays' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est D"& _
                            "BNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'mail' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' est D"& _
                            "BNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'siteweb' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' es"& _
                            "t DBNull.", e)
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
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CAPITAL' dans la table 'TBL_VCOORD_OUTLET_FOR_PRINT' "& _
                            "est DBNull.", e)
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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Function IsnomNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.nomColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub SetnomNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.nomColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Function IsVATNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.VATColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub SetVATNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.VATColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Function IsREGNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.REGColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub SetREGNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.REGColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Function Isadresse1Null() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.adresse1Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub Setadresse1Null()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.adresse1Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Function IsSIRETNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.SIRETColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub SetSIRETNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.SIRETColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Function IsAPENull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.APEColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub SetAPENull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.APEColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Function Isadresse2Null() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.adresse2Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub Setadresse2Null()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.adresse2Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Function Isadresse3Null() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.adresse3Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub Setadresse3Null()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.adresse3Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Function IszcNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.zcColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub SetzcNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.zcColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Function IsvilleNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.villeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub SetvilleNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.villeColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Function IsetatNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.etatColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub SetetatNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.etatColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Function IspaysNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.paysColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub SetpaysNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.paysColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Function IstelNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.telColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub SettelNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.telColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Function IsfaxNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.faxColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub SetfaxNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.faxColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Function IsmailNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.mailColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub SetmailNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.mailColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Function IssitewebNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.sitewebColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub SetsitewebNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.sitewebColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Function IsCAPITALNull() As Boolean
            Return Me.IsNull(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.CAPITALColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub SetCAPITALNull()
            Me(Me.tableTBL_VCOORD_OUTLET_FOR_PRINT.CAPITALColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class TBL_EXC_CMDCLIENTRow
        Inherits Global.System.Data.DataRow

        Private tableTBL_EXC_CMDCLIENT As TBL_EXC_CMDCLIENTDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableTBL_EXC_CMDCLIENT = CType(Me.Table,TBL_EXC_CMDCLIENTDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCRITICITE() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDCRITICITEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCRITICITE' dans la table 'TBL_EXC_CMDCLIENT' est DBN"& _
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDCRITICITEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDTIERS_CUSTOMER() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDTIERS_CUSTOMERColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDTIERS_CUSTOMER' dans la table 'TBL_EXC_CMDCLIENT' es"& _
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDTIERS_CUSTOMERColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDOUTLET() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDOUTLETColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDOUTLET' dans la table 'TBL_EXC_CMDCLIENT' est DBNull"& _
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDOUTLETColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDSTATUT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDSTATUTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDSTATUT' dans la table 'TBL_EXC_CMDCLIENT' est DBNull"& _
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDSTATUTColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDNUMDOC() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDNUMDOCColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDNUMDOC' dans la table 'TBL_EXC_CMDCLIENT' est DBNull"& _
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDNUMDOCColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDMODEPAIEMENT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDMODEPAIEMENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDMODEPAIEMENT' dans la table 'TBL_EXC_CMDCLIENT' est D"& _
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDMODEPAIEMENTColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDDELAISPAIEMENT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDDELAISPAIEMENTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDDELAISPAIEMENT' dans la table 'TBL_EXC_CMDCLIENT' es"& _
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDDELAISPAIEMENTColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDTVA() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDTVAColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDTVA' dans la table 'TBL_EXC_CMDCLIENT' est DBNull."& _
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDTVAColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDCURRENCY() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDCURRENCYColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDCURRENCY' dans la table 'TBL_EXC_CMDCLIENT' est DBNu"& _
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDCURRENCYColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDBANETTE() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDBANETTEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDBANETTE' dans la table 'TBL_EXC_CMDCLIENT' est DBNu"& _
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDBANETTEColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDUSER_DOC() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDUSER_DOCColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDUSER_DOC' dans la table 'TBL_EXC_CMDCLIENT' est DBNu"& _
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDUSER_DOCColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDUSER_STATUT() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDUSER_STATUTColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDUSER_STATUT' dans la table 'TBL_EXC_CMDCLIENT' est D"& _
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDUSER_STATUTColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IDEXCTYPE() As Integer
            Get
                Try
                    Return CType(Me(Me.tableTBL_EXC_CMDCLIENT.IDEXCTYPEColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IDEXCTYPE' dans la table 'TBL_EXC_CMDCLIENT' est DBNul"& _
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableTBL_EXC_CMDCLIENT.IDEXCTYPEColumn) = value
            End Set
        End Property

    End Class

End Class
