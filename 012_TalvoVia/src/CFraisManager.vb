' Holds the cost lines attached to one order line of one of four document kinds, reads them from
' and writes them to the table picked by that kind, and totals them in one currency. load reads
' the order line and its order to set the exchange-rate date and, for the two response kinds, the
' total currency, then fills the array from a join with the frais table. TotalFrais needs
' Converter, IdDeviseTotal and ExchangeRateDate set first. m_modified records whether the array
' was assigned since construction or the last save, and getObjectToSave relies on it to decide
' whether lines are carried.
Imports AMS_DBTools

<Serializable()> Public Class CFraisManager

#Region " Membres prives "		

    ''' <summary>
    ''' Set only by the Frais setter; cleared by save and setSaved, never by load.
    ''' </summary>
    Private m_modified As Boolean

    ''' <summary>
    ''' Stays Nothing until load finds rows or Frais is assigned.
    ''' </summary>
    Private m_frais() As CFrais

    ''' <summary>
    ''' The parameterless constructor leaves this at the enum's zero value, which NomTable and
    ''' NomChampsLigne accept only if it matches one of the four handled members.
    ''' </summary>
    Private m_type As ETypeDocument
    ''' <summary>
    ''' Zero or below makes TotalFrais return 0.
    ''' </summary>
    Private m_idDeviseTotal As Integer
    Private m_exchangeRateDate As Date

    Private m_converter As IConversionDevise

#End Region


#Region " Proprietes "

    ''' <summary>
    ''' Any unhandled kind throws here, so save and load fail before any query is sent.
    ''' </summary>
    Private ReadOnly Property NomTable() As String
        Get
            Select Case m_type
                Case ETypeDocument.REPONSECLIENT
                    Return "rep_fraislgncmdclient"
                Case ETypeDocument.REPONSEFOURNISSEUR
                    Return "rep_fraislgncmdfour"
                Case ETypeDocument.EXCLIENT
                    Return "exc_fraislgncmdclient"
                Case ETypeDocument.EXFOURNISSEUR
                    Return "exc_fraislgncmdfour"
                Case Else
                    Throw New Exception("CFraisManager.save : type de frais '" & m_type.ToString & "' non géré.")
            End Select
        End Get

    End Property

    ''' <summary>
    ''' Foreign-key column tying a stored cost line to its order line; covers the same four kinds as
    ''' NomTable.
    ''' </summary>
    Private ReadOnly Property NomChampsLigne() As String
        Get
            Select Case m_type
                Case ETypeDocument.REPONSECLIENT
                    Return "idrep_lgncmdclient"
                Case ETypeDocument.REPONSEFOURNISSEUR
                    Return "idrep_lgncmdfour"
                Case ETypeDocument.EXCLIENT
                    Return "idexc_lgncmdclient"
                Case ETypeDocument.EXFOURNISSEUR
                    Return "idexc_lgncmdfour"
                Case Else
                    Throw New Exception("CFraisManager.save : type de frais '" & m_type.ToString & "' non géré.")
            End Select
        End Get
    End Property

    Public ReadOnly Property Modified() As Boolean
        Get
            Return m_modified
        End Get
    End Property
    ''' <summary>
    ''' Assigning marks the manager modified even when the same array is set again.
    ''' </summary>
    Public Property Frais() As CFrais()
        Get
            Return m_frais
        End Get
        Set(ByVal Value As CFrais())
            m_frais = Value
            m_modified = True
        End Set
    End Property

    ''' <summary>
    ''' Recomputed on every read; nothing is cached.
    ''' </summary>
    Public ReadOnly Property TotalFrais() As Decimal
        Get
            Return calcTotal()
        End Get
    End Property

#End Region

#Region " Methodes privees "

    ''' <summary>
    ''' Converts each line's Valeur from its own currency into m_idDeviseTotal at m_exchangeRateDate
    ''' and adds the results; an empty array gives 0 because the loop never runs.
    ''' </summary>
    Private Function calcTotal() As Decimal
        If m_frais Is Nothing Then
            Return 0
        End If

        ' Without a target currency or a date the total is 0 rather than a conversion; otherwise
        ' m_converter must be assigned whenever lines exist.
        If m_idDeviseTotal <= 0 OrElse m_exchangeRateDate = Nothing Then
            Return 0
        End If

        Dim sum As Decimal
        For Each line As CFrais In m_frais
            sum += m_converter.ConversionDevise(line.Valeur, line.IDDevise, m_idDeviseTotal, m_exchangeRateDate, True)
        Next
        Return sum
    End Function

#End Region

#Region " Methodes partagees "

    Public Sub New()

    End Sub

    ''' <summary>
    ''' m_modified is already False by default; the assignment only makes the starting state
    ''' explicit.
    ''' </summary>
    Public Sub New(ByVal document As ETypeDocument)
        m_modified = False
        m_type = document
    End Sub

    Public Sub setSaved()
        m_modified = False
    End Sub

    ''' <summary>
    ''' The copy gets the array only when modified, so an unchanged manager yields a copy whose
    ''' Frais is Nothing and whose save does nothing. Currency, date and converter are not copied,
    ''' and the assignment marks the copy modified.
    ''' </summary>
    Public Function getObjectToSave() As CFraisManager
        Dim temp As New CFraisManager(m_type)
        If m_modified Then temp.Frais = Frais
        Return temp
    End Function

    ''' <summary>
    ''' Replaces everything stored for idLigne: one delete, then one insert per element stamped with
    ''' idUser and the server's getdate(). A Nothing array leaves stored rows untouched, while an
    ''' empty array deletes them all.
    ''' </summary>
    Public Sub save(ByVal idLigne As Integer, ByVal idUser As Integer, ByVal dba As CDBAccess)
        If m_frais Is Nothing Then
            Exit Sub
        End If

        Dim sql As String = "delete from " & nomTable & " where " & nomChampsLigne & " = " & idLigne
        dba.executeRequeteAction(sql, -1)

        Dim conv As New CConvert
        For Each line As CFrais In m_frais
            sql = "insert into " & nomTable & " (idfrais, " & nomChampsLigne & ", iddevise, valeur, [user], [date]) " _
            & "values (" & line.IDFrais & ", " & idLigne & ", " & CConvert.ValueToDbString(line.IDDevise, 0) & ", " & line.Valeur.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & idUser & ", getdate())"
            dba.executeRequeteAction(sql, -1)
        Next

        m_modified = False
    End Sub

    ''' <summary>
    ''' line and cmd must be typed rows of the kind matching m_type, or the conversion to the typed
    ''' row fails. A null exchange-rate date on the line falls back to the current time.
    ''' </summary>
    Public Sub load(ByVal line As DataRow, ByVal cmd As DataRow, ByVal dba As AMS_DBTools.CDBAccess)
        Dim idLigne As Integer

        Select Case m_type
            Case ETypeDocument.REPONSEFOURNISSEUR
                Dim ligne As DTS_rep_lgncmdfour.TBL_REP_LGNCMDFOURRow = line
                Dim commande As DTS_rep_cmdfour.TBL_REP_CMDFOURRow = cmd
                idLigne = ligne.ID
                If ligne.IsEXCHANGERATEDATENull Then
                    Me.ExchangeRateDate = Date.Now
                Else
                    Me.ExchangeRateDate = ligne.EXCHANGERATEDATE
                End If
                Me.IdDeviseTotal = commande.IDDEVISE

            Case ETypeDocument.REPONSECLIENT
                Dim ligne As DTS_rep_lgncmdclient.TBL_REP_LGNCMDCLIENTRow = line
                Dim commande As DTS_rep_cmdclient.TBL_REP_CMDCLIENTRow = cmd
                idLigne = ligne.ID
                If ligne.IsEXCHANGERATEDATENull Then
                    Me.ExchangeRateDate = Date.Now
                Else
                    Me.ExchangeRateDate = ligne.EXCHANGERATEDATE
                End If
                Me.IdDeviseTotal = commande.IDDEVISE

            ' For the two EX kinds the order row is converted but IdDeviseTotal is not set, so it
            ' keeps whatever value it already had.
            Case ETypeDocument.EXCLIENT
                Dim ligne As DTS_Exc_LgnCmdClient.TBL_EXC_LGNCMDCLIENTRow = line
                Dim commande As DTS_Exc_CmdClient.TBL_EXC_CMDCLIENTRow = cmd
                idLigne = ligne.ID
                If ligne.IsEXCHANGERATEDATENull Then
                    Me.ExchangeRateDate = Date.Now
                Else
                    Me.ExchangeRateDate = ligne.EXCHANGERATEDATE
                End If

            Case ETypeDocument.EXFOURNISSEUR
                Dim ligne As DTS_Exc_LgnCmdFour.TBL_EXC_LGNCMDFOURRow = line
                Dim commande As DTS_Exc_CmdFour.TBL_EXC_CMDFOURRow = cmd

                idLigne = ligne.ID
                If ligne.IsEXCHANGERATEDATENull Then
                    Me.ExchangeRateDate = Date.Now
                Else
                    Me.ExchangeRateDate = ligne.EXCHANGERATEDATE
                End If

            Case Else
                Throw New Exception("CFraisManager.load : type '" & m_type.ToString & "' non géré.")
        End Select

        Dim sql As String = "select " & nomTable & ".*, frais.libelle" & _
        " from " & nomTable & _
        " left join frais on frais.idfrais = " & nomTable & ".idfrais" & _
        " where " & nomChampsLigne & " = " & idLigne
        Dim ds As DataSet = dba.executeRequeteSelect(sql, -1)

        ' With no rows m_frais keeps its previous content, from an earlier load or assignment.
        If ds.Tables(0).Rows.Count = 0 Then Exit Sub
        ' Sized to the exact row count; each element is then built fresh, with DBNull replaced by
        ' 0 or an empty string.
        ReDim m_frais(ds.Tables(0).Rows.Count - 1)

        Dim conv As New CConvert
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            Dim row As DataRow = ds.Tables(0).Rows(i)
            m_frais(i) = New CFrais
            ' Filled from the order-line column, so every element gets the same value, idLigne.
            m_frais(i).IDFraisLigne = conv.ConvertDBNull(row.Item(nomChampsLigne), 0)
            m_frais(i).IDFrais = conv.ConvertDBNull(row.Item("IDFRAIS"), 0)
            m_frais(i).Frais = conv.ConvertDBNull(row.Item("LIBELLE"), "")
            m_frais(i).Valeur = conv.ConvertDBNull(row.Item("VALEUR"), 0)
            m_frais(i).IDDevise = conv.ConvertDBNull(row.Item("IDDEVISE"), 0)
        Next
    End Sub

#End Region
    '******************************************************************
    'lgn ticket 2005-0696
    '******************************************************************
    Public Property Converter() As IConversionDevise
        Get
            Return m_converter
        End Get
        Set(ByVal Value As IConversionDevise)
            m_converter = Value
        End Set
    End Property

    ''' <summary>
    ''' Set by load and read by calcTotal; its default value makes the total 0.
    ''' </summary>
    Public Property ExchangeRateDate() As System.DateTime
        Get
            Return m_exchangeRateDate
        End Get
        Set(ByVal Value As System.DateTime)
            m_exchangeRateDate = Value
        End Set
    End Property

    Public Property IdDeviseTotal() As Integer
        Get
            Return m_idDeviseTotal
        End Get
        Set(ByVal Value As Integer)
            m_idDeviseTotal = Value
        End Set
    End Property
End Class
