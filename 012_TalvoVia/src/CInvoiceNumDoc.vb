' Holds a site's numbering format for an invoice number and turns it into display fields: a prefix
' whose [YEAR] and, for a parent invoice, [INVOICE] placeholders get filled, and a numeric part
' that is either a zero-padded counter or left blank for manual entry. When a parent id is given,
' setDbAccess must be called before computeField, because the parent lookup queries the database.
Imports AMS_DBTools
<Serializable()> _
Public Class CInvoiceNumDoc
    Public typeCompteur As String
    Public racine As String
    Public nbDigit As Integer
    Public NumericField As String
    Public isEditable As Boolean

    Private valeur As String

    ''' <summary>
    ''' Excluded from serialization, so a deserialized copy needs setDbAccess again before
    ''' getLinkedInvoice can run.
    ''' </summary>
    <NonSerialized()> _
    Private dbAccess As AMS_DBTools.CDBAccess

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal typecompteur As String, ByVal racine As String, ByVal nbDigit As Integer, ByVal valeur As String)
        Me.nbDigit = nbDigit
        Me.racine = racine
        Me.typeCompteur = typecompteur
        Me.valeur = valeur
    End Sub

    Public Sub computeField(ByVal idFactureParent As Integer)
        Me.racine = Me.racine.Replace("[YEAR]", System.DateTime.Now.Year.ToString)
        Select Case Me.typeCompteur
            Case "BD_NumericCounter"
                ' Pads the counter to nbDigit digits; for example, valeur "42" with nbDigit 5
                ' gives "00042".
                Me.NumericField = Format(CInt(Me.valeur), New String("0"c, Me.nbDigit))
                Me.isEditable = False
            Case "BD_NumericField"
                Me.NumericField = ""
                Me.isEditable = True
        End Select
        ' Zero means no parent invoice; any other id puts the parent's numdoc in place of
        ' [INVOICE] in racine and blanks NumericField, even for a counter type.
        If idFactureParent <> 0 Then
            Me.getLinkedInvoice(idFactureParent)
        End If
    End Sub

    Public Sub setDbAccess(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    Public Sub getLinkedInvoice(ByVal idFactureParent As Integer)
        Dim req As String = "select numdoc from facture where idfacture = " & idFactureParent & ""
        Me.dbAccess.openBase()
        Try
            Me.racine = racine.Replace("[INVOICE]", CStr(Me.dbAccess.executeRequeteSelectUnique(req)))
            Me.NumericField = ""
        Finally
            Me.dbAccess.closeBase()
        End Try
    End Sub
End Class
