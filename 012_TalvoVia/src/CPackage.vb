Imports DRADEREX_DBTools
Imports System.Text
Imports System.Globalization

''' <summary>
''' Holds one parcel's number, dimensions, weight, carrier price and currency, stored in COLIS. It
''' is linked to receptions through COLISRECE and to shipments through COLISEXP.
''' </summary>
<Serializable()> _
Public Class CPackage

    'ID
    Public IDColis As Integer
    'Quantité total du package
    Public Numero As Integer
    'Longueur du package
    Public Longueur As Decimal
    'Largeur du package
    Public Largeur As Decimal
    'Hauteur du package
    Public Hauteur As Decimal
    'ID de l'Unité de mesure Ref pour les dimensions
    Public IDUniteDimension As Integer
    'Poids du package
    Public Poids As Decimal
    'ID de l'Unité de mesure Ref pour le poids
    Public IDUnitePoids As Integer
    'Prix du transporteur
    Public PrixTransporteur As Decimal
    'ID de la devise du package
    Public IDDevise As Decimal
    'Commentaire associé à un package
    Public Commentaire As String

    ''' <summary>
    ''' Only dbAccess is excluded from serialization; tool and Converter are serialized with the
    ''' object. After deserialization dbAccess is Nothing until setAccesBD is called.
    ''' </summary>
    <NonSerialized()> _
    Private dbAccess As CDBAccess
    'Outil pour les requêtes
    Private tool As CTools
    'outil de convertion de données
    Private Converter As CConvert

    ''' <summary>
    ''' Each instance starts with its own database access and helpers. setAccesBD can replace the
    ''' access object with a shared one.
    ''' </summary>
    Public Sub New()
        dbAccess = New CDBAccess()
        tool = New CTools()
        Converter = New CConvert()
    End Sub
#Region "Méthodes de recherche"

    ''' <summary>
    ''' Lists the parcels of reception IDReception through COLISRECE. The query text is built by
    ''' tool.CreerRequeteFiltre from Spread, IDUser, the column list, the FROM clause and the WHERE
    ''' clause, after tool is pointed at dbAccess.
    ''' </summary>
    Public Function getListeReception(ByVal IDReception As Integer, ByVal Spread As String, ByVal IDUser As Integer) As DataSet
        tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(tool.CreerRequeteFiltre(Spread, IDUser, "COLISRECE.IDCOLIS, COLIS.LONGUEUR, COLIS.LARGEUR, COLIS.HAUTEUR, COLIS.IDUNITEDIM, COLIS.POIDS, COLIS.IDUNITEPOIDS, COLIS.PRIXTRANSPORT", "FROM COLISRECE INNER JOIN COLIS ON COLISRECE.IDCOLIS = COLIS.IDCOLIS", Nothing, "WHERE COLISRECE.IDRECE = " & IDReception))
    End Function

    ''' <summary>
    ''' This is the same as the reception list, but goes through COLISEXP for shipment IDExpedition.
    ''' </summary>
    Public Function getListeExpedition(ByVal IDExpedition As Integer, ByVal Spread As String, ByVal IDUser As Integer) As DataSet
        tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(tool.CreerRequeteFiltre(Spread, IDUser, "COLISEXP.IDCOLIS, COLIS.LONGUEUR, COLIS.LARGEUR, COLIS.HAUTEUR, COLIS.IDUNITEDIM, COLIS.POIDS, COLIS.IDUNITEPOIDS, COLIS.PRIXTRANSPORT", "FROM COLISEXP INNER JOIN COLIS ON COLISEXP.IDCOLIS = COLIS.IDCOLIS", Nothing, "WHERE COLISEXP.IDEXP = " & IDExpedition))
    End Function

#End Region

#Region "Méthodes de sauvegarde"

    ''' <summary>
    ''' Overwrites IDColis with the key from getFirstID, then inserts the row under that key.
    ''' </summary>
    Public Sub save(ByVal IDUser As Integer)
        tool.setAccesBD(dbAccess)
        IDColis = tool.getFirstID("COLIS", "IDCOLIS")

        Dim stringBuilder As New StringBuilder()
        stringBuilder.Append("INSERT INTO COLIS(IDCOLIS, NUMERO, LONGUEUR, LARGEUR, HAUTEUR, IDUNITEDIM, POIDS, IDUNITEPOIDS, PRIXTRANSPORT, IDDEVISE, COMMENTAIRE, [USER], DATE) VALUES(")
        stringBuilder.Append(IDColis).Append(", ")
        stringBuilder.Append(Numero).Append(", ")
        ' Decimals use the invariant culture, so 12,5 under a French culture is written as 12.5.
        ' Otherwise its comma would split the value inside the VALUES list.
        stringBuilder.Append(Longueur.ToString(CultureInfo.InvariantCulture)).Append(", ")
        stringBuilder.Append(Largeur.ToString(CultureInfo.InvariantCulture)).Append(", ")
        stringBuilder.Append(Hauteur.ToString(CultureInfo.InvariantCulture)).Append(", ")
        stringBuilder.Append(IDUniteDimension).Append(", ")
        stringBuilder.Append(Poids.ToString(CultureInfo.InvariantCulture)).Append(", ")
        stringBuilder.Append(IDUnitePoids).Append(", ")
        stringBuilder.Append(PrixTransporteur.ToString(CultureInfo.InvariantCulture)).Append(", ")
        stringBuilder.Append(IDDevise).Append(", """)
        ' The comment is quoted, with each embedded double quote doubled.
        stringBuilder.Append(Replace(Commentaire, """", """""")).Append(""", ")
        stringBuilder.Append(IDUser).Append(", """)
        stringBuilder.Append(DateTime.Now).Append(""")")

        dbAccess.executeRequeteAction(stringBuilder.ToString())
    End Sub

    ''' <summary>
    ''' Rewrites every column of the COLIS row keyed by IDColis. This needs IDColis to have been set
    ''' by save or by the caller.
    ''' </summary>
    Public Sub modify(ByVal IDUser As Integer)

        Dim stringBuilder As New StringBuilder()

        stringBuilder.Append("UPDATE COLIS SET ")
        stringBuilder.Append("NUMERO = ").Append(Numero).Append(", ")
        stringBuilder.Append("LONGUEUR = ").Append(Longueur.ToString(CultureInfo.InvariantCulture)).Append(", ")
        stringBuilder.Append("LARGEUR = ").Append(Largeur.ToString(CultureInfo.InvariantCulture)).Append(", ")
        stringBuilder.Append("HAUTEUR = ").Append(Hauteur.ToString(CultureInfo.InvariantCulture)).Append(", ")
        stringBuilder.Append("IDUNITEDIM = ").Append(IDUniteDimension).Append(", ")
        stringBuilder.Append("POIDS = ").Append(Poids.ToString(CultureInfo.InvariantCulture)).Append(", ")
        stringBuilder.Append("IDUNITEPOIDS = ").Append(IDUnitePoids).Append(", ")
        stringBuilder.Append("PRIXTRANSPORT = ").Append(PrixTransporteur.ToString(CultureInfo.InvariantCulture)).Append(", ")
        stringBuilder.Append("IDDEVISE = ").Append(IDDevise).Append(", ")
        stringBuilder.Append("COMMENTAIRE = """).Append(Replace(Commentaire, """", """""")).Append(""", ")
        stringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        stringBuilder.Append("DATE = """).Append(DateTime.Now).Append(""" ")
        stringBuilder.Append("WHERE IDCOLIS = ").Append(IDColis)

        dbAccess.executeRequeteAction(stringBuilder.ToString())

    End Sub

    ''' <summary>
    ''' Link rows in COLISEXP and COLISRECE are removed before the COLIS row itself. This leaves no
    ''' link pointing at the deleted IDColis.
    ''' </summary>
    Public Sub del()
        dbAccess.executeRequeteAction("DELETE FROM COLISEXP WHERE IDCOLIS = " & IDColis)
        dbAccess.executeRequeteAction("DELETE FROM COLISRECE WHERE IDCOLIS = " & IDColis)
        dbAccess.executeRequeteAction("DELETE FROM COLIS WHERE IDCOLIS = " & IDColis)
    End Sub

#End Region

#Region "set ..."

    ''' <summary>
    ''' This replaces the connection used by every later query. tool is re-pointed at it on its next
    ''' use.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

#End Region

End Class
