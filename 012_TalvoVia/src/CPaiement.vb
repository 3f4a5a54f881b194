''' <summary>
''' Holds one payment's fields and writes them to the PAIEMENT table through a database access
''' object, building each SQL statement as text. setAccesBD must be called before getListe, save,
''' del or modify, because all four use dbAccess. That field is not serialized, so a deserialized
''' instance needs setAccesBD again. save assigns IDPaiement, which del and modify then use to find
''' the row.
''' </summary>
<Serializable()> _
Public Class CPaiement

    Public IDPaiement As Integer
    Public DatePaiement As Date
    Public Montant As Decimal
    Public IDModePaiement As Integer
    Public Remarque As String
    Public Reference As String
    Public Banque As String
    Public Compte As String
    Public Taux As Decimal
    <NonSerialized()> Private dbAccess As DRADEREX_DBTools.CDBAccess

    Private Tool As New CTools

    'Private Methods
    Private Shared Function EscapeText(ByVal Value As String) As String
        ' Nothing is returned unchanged, and concatenating it adds no text, so the column gets an
        ' empty string between the quotes.
        If Value Is Nothing Then Return Value
        ' Doubles each double quote so a value stays inside its double-quoted SQL literal, e.g.
        ' ab"c is written as ab""c.
        Return Value.Replace("""", """""")
    End Function

    'Public Methods
    Public Sub New()
    End Sub

    Public Function getListe(ByVal Spread As String, ByVal IDUser As Integer, ByVal IDFacture As Integer) As DataSet
        Tool.setAccesBD(dbAccess)
        ' Uses Tool to build a select of IDPAIEMENT and MONTANT, with the Spread name and IDUser,
        ' limited to rows of the given invoice.
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "IDPAIEMENT, MONTANT", "FROM PAIEMENT", Nothing, "WHERE IDFACTURE = " & IDFacture, True, False, "", "", "", ""), -1)
    End Function

    Public Sub save(ByVal IDFacture As Integer, ByVal IDUser As Integer)
        Tool.setAccesBD(dbAccess)
        ' The new key comes from Tool.getFirstID on PAIEMENT.IDPAIEMENT and is kept on the
        ' instance, so later del or modify calls target this row.
        IDPaiement = Tool.getFirstID("PAIEMENT", "IDPAIEMENT")
        ' Amounts use the invariant culture, so the decimal separator is always a dot: 12,5 under
        ' a French culture is written as 12.5. Dates use the current culture's default text form.
        dbAccess.executeRequeteAction("INSERT INTO PAIEMENT(IDPAIEMENT, IDFACTURE, IDMODEPAIEMENT, DATEPAIEMENT, MONTANT, REMARQUE, REFERENCE, BANQUE, COMPTE, " & _
                                      "TAUX, [USER], DATE) VALUES(" & _
                                      IDPaiement & ", " & _
                                      IDFacture & ", " & _
                                      IDModePaiement & ", """ & _
                                      DatePaiement & """, " & _
                                      Montant.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", """ & _
                                      EscapeText(Remarque) & """, """ & _
                                      EscapeText(Reference) & """, """ & _
                                      EscapeText(Banque) & """, """ & _
                                      EscapeText(Compte) & """, " & _
                                      Taux.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & _
                                      IDUser & ", """ & _
                                      Date.Now.ToString & """)", -1)
    End Sub

    Public Sub del()
        ' The row is chosen only by the IDPaiement currently held. Before save or an explicit
        ' assignment, that value is 0.
        dbAccess.executeRequeteAction("DELETE FROM PAIEMENT WHERE IDPAIEMENT = " & IDPaiement, -1)
    End Sub

    Public Sub modify(ByVal IDUser As Integer)
        ' Rewrites every editable column and stamps [USER] and DATE with the caller and the
        ' current time. IDFACTURE is left unchanged.
        dbAccess.executeRequeteAction("UPDATE PAIEMENT SET " & _
                                      "IDMODEPAIEMENT = " & IDModePaiement & ", " & _
                                      "DATEPAIEMENT = """ & DatePaiement & """, " & _
                                      "MONTANT = " & Montant.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & _
                                      "REMARQUE = """ & EscapeText(Remarque) & """, " & _
                                      "REFERENCE = """ & EscapeText(Reference) & """, " & _
                                      "BANQUE = """ & EscapeText(Banque) & """, " & _
                                      "COMPTE = """ & EscapeText(Compte) & """, " & _
                                      "TAUX = " & Taux.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & _
                                      "[USER] = " & IDUser & ", " & _
                                      "DATE = """ & Date.Now.ToString & """ " & _
                                      "WHERE IDPAIEMENT = " & IDPaiement, -1)

    End Sub

    'Public property setter
    Public Sub setAccesBD(ByVal dbAccess As DRADEREX_DBTools.CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

End Class
