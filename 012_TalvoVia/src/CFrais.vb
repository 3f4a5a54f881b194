' Loads the fees attached to a quote, order, receipt or invoice line, and holds the fields of one
' such fee. getListe picks one of seven fee tables from the fee type and returns its rows as a
' DataSet. setAccesBD must be called first, because the database access object is set only there
' and is not carried through serialization. Every query returns the same five columns, so callers
' can read any fee type the same way.
Imports DRADEREX_DBTools

<Serializable()> Public Class CFrais

#Region "Members"
    Public IDFraisLigne As Integer
    Public IDFrais As Integer
    Public Frais As String
    Public Valeur As Decimal
    Public IDDevise As Integer

    ''' <summary>
    ''' Holds nothing until setAccesBD is called, and is Nothing again after deserialization, so
    ''' getListe fails on a Nothing reference until it is set again.
    ''' </summary>
    <NonSerialized()> Private dbAccess As CDBAccess
#End Region

#Region "Constructeur"
    Public Sub New()
    End Sub
#End Region

#Region "Méthodes"
    ''' <summary>
    ''' Appends a WHERE on the table's parent key to the query chosen by TypeDeFrais. IDLigne is an
    ''' Integer, so it is joined into the SQL as plain digits; for example 42 gives "… = 42".
    ''' </summary>
    Public Function getListe(ByVal TypeDeFrais As ETypeDeFrais, ByVal IDLigne As Integer) As DataSet
        ' Each query aliases its own key column as IDFRAISLGN, so every fee type yields the same
        ' columns. The LEFT JOIN keeps fee rows whose IDFRAIS has no FRAIS match, with a null
        ' LIBELLE.
        Const ReqSelectDVCFrais As String = "SELECT FRAISLGNDEVISCLIENT.IDFRAISLGNDEVISCLIENT AS IDFRAISLGN, FRAISLGNDEVISCLIENT.IDFRAIS, FRAIS.LIBELLE, FRAISLGNDEVISCLIENT.VALEUR, FRAISLGNDEVISCLIENT.IDDEVISE FROM FRAISLGNDEVISCLIENT LEFT JOIN FRAIS ON FRAISLGNDEVISCLIENT.IDFRAIS = FRAIS.IDFRAIS"
        Const ReqSelectCMCFrais As String = "SELECT FRAISLGNCMDCLIENT.IDFRAISLGNCMDCLIENT AS IDFRAISLGN, FRAISLGNCMDCLIENT.IDFRAIS, FRAIS.LIBELLE, FRAISLGNCMDCLIENT.VALEUR, FRAISLGNCMDCLIENT.IDDEVISE FROM FRAISLGNCMDCLIENT LEFT JOIN FRAIS ON FRAISLGNCMDCLIENT.IDFRAIS = FRAIS.IDFRAIS"
        Const ReqSelectDVFFrais As String = "SELECT FRAISLGNDEVISFOUR.IDFRAISLGNDEVISFOUR AS IDFRAISLGN, FRAISLGNDEVISFOUR.IDFRAIS, FRAIS.LIBELLE, FRAISLGNDEVISFOUR.VALEUR, FRAISLGNDEVISFOUR.IDDEVISE FROM FRAISLGNDEVISFOUR LEFT JOIN FRAIS ON FRAISLGNDEVISFOUR.IDFRAIS = FRAIS.IDFRAIS"
        Const ReqSelectCMFFrais As String = "SELECT FRAISLGNCMDFOUR.IDFRAISLGNCMDFOUR AS IDFRAISLGN, FRAISLGNCMDFOUR.IDFRAIS, FRAIS.LIBELLE, FRAISLGNCMDFOUR.VALEUR, FRAISLGNCMDFOUR.IDDEVISE FROM FRAISLGNCMDFOUR LEFT JOIN FRAIS ON FRAISLGNCMDFOUR.IDFRAIS = FRAIS.IDFRAIS"
        Const ReqSelectRECFrais As String = "SELECT FRAISLGNE.IDFRAISLGNE AS IDFRAISLGN, FRAISLGNE.IDFRAIS, FRAIS.LIBELLE, FRAISLGNE.VALEUR, FRAISLGNE.IDDEVISE FROM FRAISLGNE LEFT JOIN FRAIS ON FRAISLGNE.IDFRAIS = FRAIS.IDFRAIS"
        Const ReqSelectFCFrais As String = "SELECT FRAISLGNFACTURE.IDFRAISLGNFACTURE AS IDFRAISLGN, FRAISLGNFACTURE.IDFRAIS, FRAIS.LIBELLE, FRAISLGNFACTURE.VALEUR, FRAISLGNFACTURE.IDDEVISE FROM FRAISLGNFACTURE LEFT JOIN FRAIS ON FRAISLGNFACTURE.IDFRAIS = FRAIS.IDFRAIS"
        Const ReqSelectFACFrais As String = "SELECT FRAISFACTURE.IDFRAISFACTURE AS IDFRAISLGN, FRAISFACTURE.IDFRAIS, FRAIS.LIBELLE, FRAISFACTURE.VALEUR, FRAISFACTURE.IDDEVISE FROM FRAISFACTURE LEFT JOIN FRAIS ON FRAISFACTURE.IDFRAIS = FRAIS.IDFRAIS"

        ' Returned as is, empty and without tables, when TypeDeFrais matches no Case.
        Dim dsFrais As New DataSet

        Select Case TypeDeFrais
            Case TalvoVia.CFrais.ETypeDeFrais.DevisClient
                dsFrais = dbAccess.executeRequeteSelect(ReqSelectDVCFrais & " WHERE FRAISLGNDEVISCLIENT.IDLGNDEVISCLIENT = " & IDLigne, -1)
            Case TalvoVia.CFrais.ETypeDeFrais.DevisFournisseur
                dsFrais = dbAccess.executeRequeteSelect(ReqSelectDVFFrais & " WHERE FRAISLGNDEVISFOUR.IDLGNDEVISFOUR = " & IDLigne, -1)
            Case TalvoVia.CFrais.ETypeDeFrais.CommandeClient
                dsFrais = dbAccess.executeRequeteSelect(ReqSelectCMCFrais & " WHERE FRAISLGNCMDCLIENT.IDLGNCMDCLIENT = " & IDLigne, -1)
            Case TalvoVia.CFrais.ETypeDeFrais.CommandeFournisseur
                dsFrais = dbAccess.executeRequeteSelect(ReqSelectCMFFrais & " WHERE FRAISLGNCMDFOUR.IDLGNCMDFOUR = " & IDLigne, -1)
            Case TalvoVia.CFrais.ETypeDeFrais.Reception
                dsFrais = dbAccess.executeRequeteSelect(ReqSelectRECFrais & " WHERE FRAISLGNE.IDLGNE = " & IDLigne, -1)
            Case TalvoVia.CFrais.ETypeDeFrais.FactureFournisseur
                dsFrais = dbAccess.executeRequeteSelect(ReqSelectFCFrais & " WHERE FRAISLGNFACTURE.IDLGNFACTURE = " & IDLigne, -1)
            ' Unlike the other cases, IDLigne is compared with the invoice key IDFACTURE, not with
            ' a line key.
            Case TalvoVia.CFrais.ETypeDeFrais.FactureFournisseurGlobale
                dsFrais = dbAccess.executeRequeteSelect(ReqSelectFACFrais & " WHERE FRAISFACTURE.IDFACTURE = " & IDLigne, -1)
        End Select

        Return dsFrais
    End Function

    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub
#End Region

#Region " Types "
    ''' <summary>
    ''' Each member has an explicit value, so reordering the members does not change their numbers.
    ''' </summary>
    Public Enum ETypeDeFrais
        DevisClient = 0
        CommandeClient = 1
        DevisFournisseur = 2
        CommandeFournisseur = 3
        Reception = 4
        FactureFournisseur = 5
        FactureFournisseurGlobale = 6
    End Enum
#End Region

End Class
