' Holds the kit details of a work order's client order line: unit of measure, condition, unit
' price and currency, quantity, serial number and tracking flags. load fills these fields from the
' kit row of the VLGNCMDCLIENTWO view. save writes the editable values back to lgncmdclient and
' clears flagModified.
Imports AMS_DBTools
Imports AMS_RemotingProvider


''' <summary>
''' Marked Serializable; the dbAccess field is excluded, so only the plain data fields are
''' serialized.
''' </summary>
<Serializable()> Public Class CInfosKit

    ''' <summary>
    ''' save resets this to False after writing; load leaves it unchanged.
    ''' </summary>
    Public flagModified As Boolean = False
    Public uom As String
    Public idUom As Integer
    Public cond As String
    Public idCond As Integer
    Public unitPrice As Decimal
    Public devise As String
    Public idDevise As Integer
    Public qteKit As Decimal
    Public sn As String
    Public bn As String
    Public isExpiry As Boolean
    Public isSerialise As Boolean

    <NonSerialized()> Private dbAccess As New CDBAccess

    Public Sub load(ByVal idWO As Integer, ByRef dbAccess As CDBAccess)
        Dim requete As String
        Dim dsRes As DataSet
        Dim drow As DataRow

        requete = "SELECT LIBELLEUOM,IDUOMV, PRIXUNITV, LIBELLEDEVISE, IDDEVISEV, LIBELLECOND, IDCOND, SN, SERIALISE, SUIVIPEREMPTION, QTE FROM VLGNCMDCLIENTWO WHERE IDWO = " & idWO & " and kit = 1"
        dsRes = dbAccess.executeRequeteSelect(requete, -1)
        ' Only the first row with kit = 1 is used; when none matches, every field keeps its
        ' previous value.
        If dsRes.Tables(0).Rows.Count > 0 Then
            drow = dsRes.Tables(0).Rows(0)
            uom = drow("libelleUom")
            idUom = drow("idUomv")
            unitPrice = drow("prixUnitv")
            devise = drow("libelleDevise")
            idDevise = drow("idDevisev")
            cond = drow("libelleCond")
            idCond = drow("idCond")
            sn = drow("sn")
            isSerialise = drow("Serialise")
            isExpiry = drow("suiviPeremption")
            qteKit = drow("qte")
            drow = Nothing
        End If
    End Sub


    Public Function save(ByVal idWo As Integer, ByVal idKit As Integer, ByRef dbAccess As CDBAccess)
        'save to lgn kit table
        Dim requete As String

        ' Decimals use the invariant culture, so the separator is always a dot (12.5 stays 12.5,
        ' never 12,5) whatever the server locale. Single quotes in sn are doubled to keep the SQL
        ' literal intact, and idRef is pointed at idKit.
        requete = "update lgncmdclient set idUomv = " & Me.idUom & ", prixunitv = " & Me.unitPrice.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", idDevisev = " & Me.idDevise & ", idCond = " & Me.idCond & ", qte = " & Me.qteKit.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", sn = '" & Replace(Me.sn, "'", "''") & "', idRef = " & idKit & " where idWO = " & idWo & " and kit = 1"
        dbAccess.executeRequeteAction(requete, -1)
        Me.flagModified = False

    End Function


End Class
