' Loads, edits and stores one receipt line (table LGNE) along with its characteristics, fees,
' certifications, inspection list, stock reservations and price history. getListe reads the rows
' of a purchase order and a receipt side by side. getInfosPN, getUOM, getCaracteristiques,
' getFrais and getCertifications fill the public fields from the database. save inserts a new row
' and modify updates an existing one; each then rewrites the child tables, may adjust RESESTOCK
' reservations and the customer order status, may add an outgoing line and always records a price
' row for selected lines. Every instance method goes through the shared dbAccess connection, and
' the shared del and MiseAJourStatutRequisition work from a line id alone.
Imports DRADEREX_DBTools
<Serializable()> _
Public Class CLigneReceipt
    'Identifiant
    Public IDLigne As Int32
    ''' <summary>
    ''' Id of the REF row of this line; every REF, UOMPN and characteristic query in this class
    ''' filters on it, so it must be set before getInfosPN, getUOM or getCaracteristiques.
    ''' </summary>
    Public IDPN As Int32
    Public IDDevise As Int32
    ''' <summary>
    ''' UOM in which QteRecue is expressed; save and modify convert QteRecue to base quantity
    ''' through it and write it to LGNE.IDUOM. getInfosPN resets it to the REF base UOM.
    ''' </summary>
    Public IDUOMReception As Int32
    Public IDUOMCommande As Int32
    Public IDConditionCommande As Int32
    ''' <summary>
    ''' Written to LGNE.IDCOND by both save and modify.
    ''' </summary>
    Public IDConditionRecu As Int32
    ''' <summary>
    ''' Purchase order line this receipt line comes from; zero means none. When non-zero it decides
    ''' the reservation path in save and modify and is the key getCaracteristiques(False) and
    ''' getCertifications(PO) read from.
    ''' </summary>
    Public IDLigneCmdFour As Int32
    Public IDDepot As Int32
    ''' <summary>
    ''' A zero here is replaced by 1 in save before the insert, and the matching STOCK rows are
    ''' moved to location 1 as well.
    ''' </summary>
    Public IDLocalisation As Int32
    'Données
    Public Selection As Boolean
    ''' <summary>
    ''' Copied from REF.SERIALISE by getInfosPN; not used by the save paths shown here.
    ''' </summary>
    Public Serialise As Boolean
    Public PN As String
    Public Description As String
    ''' <summary>
    ''' Written inside double quotes with any embedded double quote doubled, so a value such as a"b
    ''' is stored as "a""b".
    ''' </summary>
    Public SN, BN As String
    ''' <summary>
    ''' Starts as an empty string so the Replace calls in save and modify receive a string even when
    ''' nothing was set.
    ''' </summary>
    Public InternalNumber As String = ""
    ''' <summary>
    ''' A date left at its default value is written as SQL NULL; any other date is written in its
    ''' default string form between double quotes.
    ''' </summary>
    Public DateFab, DateSortie As DateTime
    Public DatePeremption As DateTime
    Public PrixUnitaire As Decimal
    Public QteRecue As Decimal
    Public QteCommandee As Decimal
    Public QteRestante As Decimal
    ''' <summary>
    ''' Rang numbers the line within its receipt; RangParent holds the Rang of its parent line in
    ''' the same receipt, which is how getListe joins LGNE2 and how save looks for a selected child
    ''' line.
    ''' </summary>
    Public Rang As Int32
    Public RangParent As Int32
    ''' <summary>
    ''' Filled by getUOM with one CUOM per UOM row of the REF; left unchanged when the REF has no
    ''' rows.
    ''' </summary>
    Public UOM() As CUOM
    ''' <summary>
    ''' Filled by getCaracteristiques and rewritten in full to CARACTLGNE by every save and modify.
    ''' </summary>
    Public Caracteristiques() As SCaracteristique
    Public Depot As String
    Public Localisation As String
    Public Priorite As Int32
    Public TypeInterchange As String
    'Clients
    Public PrioriteCmdClient As String
    Public NumeroCmdClient As String
    Public Client As String
    'Réception.
    Public InspectionList As CInspectionList
    ''' <summary>
    ''' Rewritten in full to FRAISLGNE on every save and modify and also copied under the new PRIXPN
    ''' row by UpdatePrixPiece.
    ''' </summary>
    Public Frais() As CFrais
    ''' <summary>
    ''' Not serialized, so after deserialization this field is Nothing and setAccesBD must be called
    ''' before any database method; every helper object created in this class is handed this same
    ''' connection.
    ''' </summary>
    <NonSerialized()> Private dbAccess As New CDBAccess
    ''' <summary>
    ''' Gets its connection through setAccesBD before use in getListe, save, modify,
    ''' EnregistreInspectionList and EnregistreFrais; UpdatePrixPiece relies on one of those calls
    ''' having been made first.
    ''' </summary>
    Private Tool As New CTools
    Private Converter As New CConvert
    ''' <summary>
    ''' Replaced by getCertifications and saved through CCertif_lgne under IDLigne after each insert
    ''' or update.
    ''' </summary>
    Public Certif As New CCert
    ''' <summary>
    ''' Taken from REF.SUIVITPSSTOCK by getInfosPN; getListe exposes the same flag, preferring the
    ''' receipt REF over the order REF.
    ''' </summary>
    Public SuiviTempsStockagePN As Boolean
    Public SuiviPeremptionPN As Boolean
    Public idManufacturer As Integer
    'Commande client
    Public flagRece As Boolean
    ''' <summary>
    ''' Ids of linked repair and exchange lines; zero is written as SQL null in both save and
    ''' modify. In save a non-zero idRep_LgnCmdFour or idExc_* value chooses a reservation path when
    ''' IDLigneCmdFour is zero.
    ''' </summary>
    Public idRep_LgnCmdClient As Integer
    Public idRep_LgnCmdFour As Integer
    Public idExc_LgnCmdClient As Integer
    Public idExc_LgnCmdFour As Integer

    'Pdt DALSAVIO : 2011 09 01 --------------------------------
    Public AMDT As String
    ''' <summary>
    ''' Counter values kept as text; an empty string is stored as null, any other value is parsed by
    ''' ToSqlNumber, so text that is not a plain number throws before the statement runs. getInfosPN
    ''' clears all of them.
    ''' </summary>
    Public CSN As String
    Public TSN As String
    Public CSO As String
    Public TSO As String

    ''' <summary>
    ''' save writes these as they are, so zero is stored as 0; modify stores zero as null.
    ''' </summary>
    Public Warranty_Month As Integer
    Public Warranty_Hours As Integer
    Public Warranty_Cycles As Integer
    '-----------------------------------------------------------

    Friend IDLgnsDropShipment As Integer

    'MELMEZO-89

    'This boolean is used by the application in order to
    'understand if the line has been modified or not :
    'only when modified will the line be saved
    Friend m_FlagHasBeenModified As Boolean


    'MELMEZO-126 - Mantis 6733 - adding a boolean flag in delivery/receipt in order
    'to identify pns which are available for sale
    Public AvailableForSale As Boolean = True

    'public structure used for characteristics
    <Serializable()> Public Structure SCaracteristique
        ''' <summary>
        ''' A structure, so ReDim in getCaracteristiques creates every element at once and its
        ''' fields are set in place through the array index.
        ''' </summary>
        Public Caracteristique As CCharacteristic
        ''' <summary>
        ''' Nothing when the characteristic is a list and the stored value is empty; otherwise the
        ''' value read from the line or order table.
        ''' </summary>
        Public Valeur As String
    End Structure

    ''' <summary>
    ''' Chooses the id getCertifications loads from: RECE uses IDLigne, PO uses IDLigneCmdFour, RO
    ''' uses idRep_LgnCmdFour, EO uses idExc_LgnCmdFour.
    ''' </summary>
    Public Enum eCertifFrom
        RECE
        PO
        RO
        EO
    End Enum

    ''' <summary>
    ''' Returns the order lines of IDPO paired with their receipt lines, plus receipt lines of
    ''' IDReception that have no order line, for the display named by Spread. The SQL pieces are
    ''' handed to CreerRequeteFiltre with IDUser, and every %IDReception% placeholder in the
    ''' returned query is then replaced with the receipt id.
    ''' </summary>
    Public Function getListe(ByVal IDPO As Int32, ByVal IDReception As Int32, ByVal Spread As String, ByVal IDUser As Int32) As DataSet

        ' Gives the tool object the connection CreerRequeteFiltre may need.
        Tool.setAccesBD(dbAccess)
        Dim champs As New System.Text.StringBuilder
        ' Flags receipt lines of the current receipt with 1 so that ORDER BY RECE DESC lists them
        ' before order lines not yet received here.
        champs.Append("CASE LGNE.IDRECE WHEN " & IDReception & " THEN 1 ELSE 0 END AS RECE, ")
        ' The receipt REF manufacturer wins; the order REF value is only used when the receipt
        ' side has none.
        champs.Append("isnull(REFRECE.idFabricant,REFCMD.idFabricant) as idFabricant, ")
        champs.Append("LGNCMDFOUR.IDLGNCMDFOUR, LGNE.IDLGNE, LGNE.IDRECE, ")
        champs.Append("LGNCMDFOUR.IDREF AS IDREFCMD, LGNE.IDREF AS IDREFRECE, ")
        champs.Append("LGNCMDFOUR.IDDEVISE AS IDDEVISECMD, LGNE.IDDEVISE AS IDDEVISERECE, ")
        champs.Append("LGNCMDFOUR.RANG AS RANGCMD, LGNE.RANG AS RANGRECE, ")
        champs.Append("LGNCMDFOUR.IDREFPARENT AS RANGPARENTCMD, LGNE.RANGPARENT AS RANGPARENTRECE, ")
        champs.Append("LGNE.SELECTION, ")
        champs.Append("REFCMD.SERIALISE AS SERIALISECMD, REFRECE.SERIALISE AS SERIALISERECE, ")
        ' Remaining order quantity in base units: order QTE divided by its UOM value, minus each
        ' receipt QTE divided by its own UOM value, counting only lines with IDRECE non-zero and
        ' DISCREPANCY not 1. A missing UOMPN row counts as 1. Example: ordered 10 boxes of 12
        ' gives 120/12 = 10; a receipt of 24 units at value 1 gives 24; remaining 10 - 24 = -14.
        ' With no receipts the left join yields one null row and the sum is 0.
        champs.Append("(SELECT (ISNULL(LGNCMDFOUR3.QTE, 0) / ISNULL(UOMCMD2.VALEUR, 1)) - SUM(ISNULL(LGNE3.QTE, 0) / ISNULL(UOMRECE2.VALEUR, 1))")
        champs.Append("FROM LGNCMDFOUR AS LGNCMDFOUR3 ")
        champs.Append("LEFT JOIN LGNE AS LGNE3 ON LGNCMDFOUR3.IDLGNCMDFOUR = LGNE3.IDLGNCMDFOUR AND LGNE3.IDRECE <> 0 AND LGNE3.DISCREPANCY <> 1 ")
        champs.Append("LEFT JOIN UOMPN AS UOMRECE2 ON LGNE3.IDUOM = UOMRECE2.IDUOM AND UOMRECE2.IDREF = LGNE3.IDREF ")
        champs.Append("LEFT JOIN UOMPN AS UOMCMD2 ON LGNCMDFOUR3.IDUOM = UOMCMD2.IDUOM AND UOMCMD2.IDREF = LGNCMDFOUR3.IDREF ")
        champs.Append("WHERE(LGNCMDFOUR3.IDLGNCMDFOUR = LGNCMDFOUR.IDLGNCMDFOUR)")
        champs.Append("GROUP BY LGNCMDFOUR3.QTE, UOMCMD2.VALEUR) AS QTERESTANTEUOMBASE,")
        ' Both tracking flags come from the receipt REF when the line has one and from the order
        ' REF otherwise.
        champs.Append("(CASE WHEN isnull(REFRECE.IDREF,0)=0 THEN REFCMD.SUIVIPEREMPTION ELSE REFRECE.SUIVIPEREMPTION END) AS SUIVIPEREMPTION,")
        champs.Append("(CASE WHEN isnull(REFRECE.IDREF,0)=0 THEN REFCMD.SUIVITPSSTOCK ELSE REFRECE.SUIVITPSSTOCK END) AS SUIVITPSSTOCK")

        champs.Append(", lgne.amdt, lgne.csn, lgne.tsn, lgne.cso, lgne.tso, lgne.warranty_month, lgne.warranty_hours, lgne.warranty_cycles, lgne.availableforsale, lgne.internalnumber, lgne.idrep_lgncmdclient, lgne.idrep_lgncmdfour, lgne.idexc_lgncmdclient, lgne.idexc_lgncmdfour ")

        Dim jointures As New System.Text.StringBuilder
        Dim conditions As New System.Text.StringBuilder
        Dim fin As New System.Text.StringBuilder
        jointures.Append("FROM LGNCMDFOUR ")
        ' A full outer join keeps order lines that have no receipt line and receipt lines that
        ' have no order line; the WHERE clause then filters both kinds.
        jointures.Append("FULL OUTER JOIN LGNE ON LGNCMDFOUR.IDLGNCMDFOUR = LGNE.IDLGNCMDFOUR ")
        jointures.Append("LEFT JOIN REF AS REFCMD ON REFCMD.IDREF = LGNCMDFOUR.IDREF ")
        jointures.Append("LEFT JOIN REF AS REFRECE ON REFRECE.IDREF = LGNE.IDREF ")
        jointures.Append("LEFT JOIN DESCRIPTION AS DESCCMD ON DESCCMD.IDDESCRIPTION = REFCMD.IDDESCRIPTION ")
        jointures.Append("LEFT JOIN DESCRIPTION AS DESCRECE ON DESCRECE.IDDESCRIPTION = REFRECE.IDDESCRIPTION ")
        ' Stock and its location are looked up for the order REF in the depot the order is to be
        ' received into, not the depot on the receipt line.
        jointures.Append("LEFT JOIN STOCK ON STOCK.IDREF = LGNCMDFOUR.IDREF AND STOCK.IDDEPOT = LGNCMDFOUR.IDDEPOTRECE ")
        jointures.Append("LEFT JOIN LOCALISATION AS LOCACMD ON LOCACMD.IDLOCALISATION = STOCK.IDLOCALISATION ")
        jointures.Append("LEFT JOIN LOCALISATION AS LOCARECE ON LOCARECE.IDLOCALISATION = LGNE.IDLOCALISATION ")
        jointures.Append("LEFT JOIN TIERS AS TIERSCMD ON LGNCMDFOUR.IDDEPOTRECE = TIERSCMD.IDTIERS ")
        jointures.Append("LEFT JOIN TIERS AS TIERSRECE ON LGNE.IDDEPOT = TIERSRECE.IDTIERS ")
        jointures.Append("LEFT JOIN UOMPN AS UOMCMD ON LGNCMDFOUR.IDUOM = UOMCMD.IDUOM AND UOMCMD.IDREF = REFCMD.IDREF ")
        jointures.Append("LEFT JOIN DISCREPANCY ON LGNE.IDDISCREPANCY = DISCREPANCY.IDDISCREPANCY ")
        ' LGNE2 is the parent line in the same receipt, found by matching this line's RANGPARENT
        ' to its RANG; INTERCHANGE then links the parent REF (IDREF1) to this line's REF (IDREF2).
        jointures.Append("LEFT JOIN LGNE AS LGNE2 ON LGNE.RANGPARENT = LGNE2.RANG AND LGNE.IDRECE = LGNE2.IDRECE ")
        jointures.Append("LEFT JOIN INTERCHANGE ON LGNE.IDREF = INTERCHANGE.IDREF2 AND INTERCHANGE.IDREF1 = LGNE2.IDREF ")
        jointures.Append("LEFT JOIN RELATIONTYPEINTERCHANGE ON RELATIONTYPEINTERCHANGE.IDRELATION = INTERCHANGE.IDRELATION ")

        ' Follows the order line to its customer order line, customer order, customer and
        ' criticality, all as left joins so lines without a customer order still appear.
        jointures.Append("LEFT JOIN LGNCMDCLIENT ON LGNCMDFOUR.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT ")
        jointures.Append("LEFT JOIN CMDCLIENT ON LGNCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT ")
        jointures.Append("LEFT JOIN TIERS AS CLIENT ON CMDCLIENT.IDCLIENT = CLIENT.IDTIERS ")
        jointures.Append("LEFT JOIN CRITICITE ON CMDCLIENT.IDCRITICITE = CRITICITE.IDCRITICITE ")

        jointures.Append("left join uompn as uomstock on LGNCMDFOUR.IDUOMSTOCK = uomstock.iduom  AND UOMstock.IDREF = REFCMD.IDREF ")

        ' AND binds tighter than OR, so the second test reads as order line of IDPO, or no order
        ' line at all and receipt line of IDReception; order lines must be selected or have no
        ' selection value.
        conditions.Append("WHERE (LGNCMDFOUR.SELECTION = 1 OR LGNCMDFOUR.SELECTION IS NULL) AND ")
        conditions.Append("(LGNCMDFOUR.IDCMDFOUR = ").Append(IDPO)
        conditions.Append(" OR LGNCMDFOUR.IDCMDFOUR IS NULL AND LGNE.IDRECE = ")
        conditions.Append(IDReception).Append(")")
        ' Current-receipt lines first, then by order line rank and receipt line rank.
        fin.Append("ORDER BY RECE DESC, LGNCMDFOUR.RANG, LGNE.RANG ")
        getListe = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, champs.ToString, jointures.ToString, , conditions.ToString, , , , , fin.ToString).Replace("%IDReception%", IDReception))

    End Function
    'Informations sur le PN
    'Depot 
    'Localisation
    'Serialisation
    Public Sub getInfosPN(ByVal IDStore As Integer)
        ' Loads REF data for IDPN and the stock location of that REF in depot IDStore into the
        ' fields. Only the first row is read; with no row the fields keep their values. The
        ' counter fields are cleared, then the UOM list and the characteristics (taken from the
        ' order line, since GetValue is False) are reloaded in both cases.
        Dim Resultats As DataSet
        ' The depot filter sits in the STOCK join condition, so a REF with no stock in IDStore
        ' still returns a row with null location and depot, which become 0 and an empty string
        ' below.
        Resultats = dbAccess.executeRequeteSelect("SELECT STOCK.IDLOCALISATION, " & _
                                                     "TIERS.IDTIERS, " & _
                                                     "TIERS.CODE + "" - "" + TIERS.NOM AS DEPOT, " & _
                                                     "LOCALISATION.LIBELLE AS LOCALISATION, " & _
                                                     "REF.SERIALISE, " & _
                                                     "REF.PN, " & _
                                                     "REF.IDUOMBASE, " & _
                                                     "REF.SUIVITPSSTOCK, " & _
                                                     "REF.SUIVIPEREMPTION, " & _
                                                     "DESCRIPTION.LIBELLE AS DESCRIPTION, " & _
                                                      "ref.idfabricant " & _
                                                  "FROM REF " & _
                                                  "LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION " & _
                                                  "LEFT JOIN STOCK ON STOCK.IDREF = REF.IDREF AND STOCK.IDDEPOT = " & IDStore & _
                                                  " LEFT JOIN TIERS ON TIERS.IDTIERS = STOCK.IDDEPOT " & _
                                                  "LEFT JOIN LOCALISATION ON STOCK.IDLOCALISATION = LOCALISATION.IDLOCALISATION " & _
                                                  "WHERE REF.IDREF = " & IDPN)

        If Resultats.Tables(0).Rows.Count > 0 Then
            IDLocalisation = Converter.ConvertDBNull(Resultats.Tables(0).Rows(0).Item("IDLOCALISATION"), 0)
            IDDepot = Converter.ConvertDBNull(Resultats.Tables(0).Rows(0).Item("IDTIERS"), 0)
            Serialise = Converter.ConvertDBNull(Resultats.Tables(0).Rows(0).Item("SERIALISE"), False)
            PN = Converter.ConvertDBNull(Resultats.Tables(0).Rows(0).Item("PN"), "")
            Description = Converter.ConvertDBNull(Resultats.Tables(0).Rows(0).Item("DESCRIPTION"), "")
            Depot = Converter.ConvertDBNull(Resultats.Tables(0).Rows(0).Item("DEPOT"), "")
            Localisation = Converter.ConvertDBNull(Resultats.Tables(0).Rows(0).Item("LOCALISATION"), "")
            ' The reception UOM is reset to the REF base UOM, so QteRecue is taken in base units
            ' until a caller changes it.
            IDUOMReception = Converter.ConvertDBNull(Resultats.Tables(0).Rows(0).Item("IDUOMBASE"), 0)
            SuiviTempsStockagePN = Converter.ConvertDBNull(Resultats.Tables(0).Rows(0).Item("SUIVITPSSTOCK"), False)
            SuiviPeremptionPN = Converter.ConvertDBNull(Resultats.Tables(0).Rows(0).Item("SUIVIPEREMPTION"), False)
            Me.idManufacturer = Converter.ConvertDBNull(Resultats.Tables(0).Rows(0).Item("IDfabricant"), 0)

            'Pdt DALSAVIO : 2011 09 01
            AMDT = ""
            CSN = ""
            TSN = ""
            CSO = ""
            TSO = ""
        End If
        ' Runs even when no REF row was found, so UOM and Caracteristiques are always refreshed
        ' for the current IDPN.
        Me.getUOM()
        getCaracteristiques(False)
    End Sub
    'Remplit les UOM du PN.
    Public Sub getUOM()
        ' Builds the UOM array from CUOM.getListe for IDPN, one entry per returned row in row
        ' order; with no rows the previous array stays in place.
        Dim oListUOM As New CUOM
        oListUOM.setAccesBD(Me.dbAccess)
        Dim resultats As DataSet = oListUOM.getListe(IDPN)
        If resultats.Tables(0).Rows.Count > 0 Then
            ReDim UOM(resultats.Tables(0).Rows.Count - 1)
            For i As Integer = 0 To resultats.Tables(0).Rows.Count - 1
                UOM(i) = New CUOM
                UOM(i).IDUOM = Converter.ConvertDBNull(resultats.Tables(0).Rows(i).Item("IDUOM"), 0)
                UOM(i).Divisible = Converter.ConvertDBNull(resultats.Tables(0).Rows(i).Item("DIVISIBLE"), False)
                UOM(i).UOM = Converter.ConvertDBNull(resultats.Tables(0).Rows(i).Item("LIBELLE"), "")
                UOM(i).Valeur = Converter.ConvertDBNull(resultats.Tables(0).Rows(i).Item("VALEUR"), False)
            Next
        End If
    End Sub
    'Informations sur les caractéristiques liées à un PN.
    Public Sub getCaracteristiques(ByVal GetValue As Boolean)
        ' Builds one SCaracteristique per characteristic of the REF. Each entry first takes the
        ' default VALEURDEF, has its details loaded, then receives the value stored for this
        ' receipt line (GetValue True, CARACTLGNE by IDLigne) or for the order line (GetValue
        ' False, CARACTLGNCMDFOUR by IDLigneCmdFour); the read value replaces the default.
        Dim oListCaract As New CCharacteristic
        oListCaract.setAccesBD(dbAccess)
        Dim resultats As DataSet = oListCaract.getListe(IDPN)
        If resultats.Tables(0).Rows.Count > 0 Then
            ' Sized to the row count; with no rows the previous array stays in place.
            ReDim Caracteristiques(resultats.Tables(0).Rows.Count - 1)
            For i As Integer = 0 To resultats.Tables(0).Rows.Count - 1
                'Récupérer les informations sur la nature des caractéristiques
                Caracteristiques(i).Caracteristique = New CCharacteristic
                Caracteristiques(i).Caracteristique.setAccesBD(dbAccess)
                Caracteristiques(i).Caracteristique.IDCaracteristique = Converter.ConvertDBNull(resultats.Tables(0).Rows(i).Item("IDCARACT"), 0)
                Caracteristiques(i).Valeur = Converter.ConvertDBNull(resultats.Tables(0).Rows(i).Item("VALEURDEF"), Nothing)
                ' Loads the characteristic details, including the Liste flag tested below.
                Caracteristiques(i).Caracteristique.GetInfos()
                If GetValue Then
                    Caracteristiques(i).Valeur = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT VALEUR " & _
                                                                  "FROM CARACTLGNE " & _
                                                                  "WHERE IDCARACT = " & Caracteristiques(i).Caracteristique.IDCaracteristique & " " & _
                                                                  "AND IDLGNE = " & Me.IDLigne), Nothing)
                Else
                    Caracteristiques(i).Valeur = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT VALEUR " & _
                                                                  "FROM CARACTLGNCMDFOUR " & _
                                                                  "WHERE IDCARACT = " & Caracteristiques(i).Caracteristique.IDCaracteristique & " " & _
                                                                  "AND IDLGNCMDFOUR = " & Me.IDLigneCmdFour), Nothing)
                End If
                ' For list characteristics an empty value is turned into Nothing; in VB a Nothing
                ' string also equals "", so both end up as Nothing.
                If Caracteristiques(i).Caracteristique.Liste = True AndAlso Caracteristiques(i).Valeur = "" Then
                    Caracteristiques(i).Valeur = Nothing
                End If
            Next
        End If
    End Sub
    'Information sur les frais
    Public Sub getFrais(ByVal GetValue As Boolean)
        ' Builds the Frais array from CFrais.getListe, asking for reception fees when GetValue is
        ' True and purchase order fees otherwise; both requests are keyed by IDLigne. Each fee
        ' gets the connection so it can be used later, and with no rows the previous array stays
        ' in place.
        Dim oListFrais As New CFrais
        oListFrais.setAccesBD(dbAccess)
        Dim resultats As DataSet
        If GetValue Then
            resultats = oListFrais.getListe(CFrais.ETypeDeFrais.Reception, Me.IDLigne)
        Else
            resultats = oListFrais.getListe(CFrais.ETypeDeFrais.CommandeFournisseur, Me.IDLigne)
        End If
        If resultats.Tables(0).Rows.Count > 0 Then
            ReDim Frais(resultats.Tables(0).Rows.Count - 1)
            For i As Integer = 0 To resultats.Tables(0).Rows.Count - 1
                Frais(i) = New CFrais
                Frais(i).setAccesBD(dbAccess)
                Frais(i).IDFraisLigne = Converter.ConvertDBNull(resultats.Tables(0).Rows(i).Item("IDFRAISLGN"), 0)
                Frais(i).IDFrais = Converter.ConvertDBNull(resultats.Tables(0).Rows(i).Item("IDFRAIS"), 0)
                Frais(i).Frais = Converter.ConvertDBNull(resultats.Tables(0).Rows(i).Item("LIBELLE"), "")
                Frais(i).Valeur = Converter.ConvertDBNull(resultats.Tables(0).Rows(i).Item("VALEUR"), 0)
                Frais(i).IDDevise = Converter.ConvertDBNull(resultats.Tables(0).Rows(i).Item("IDDEVISE"), 0)
            Next
        End If
    End Sub
    'Informations sur les certifications
    Public Sub getCertifications(ByVal GetValue As eCertifFrom)
        ' Replaces Certif with the certifications loaded from the source named by GetValue, using
        ' the matching id field of this line.
        Dim o As New CCertif_lgne(dbAccess)
        Select Case GetValue
            Case eCertifFrom.RECE
                Me.Certif = o.load(Me.IDLigne)
            Case eCertifFrom.PO
                Me.Certif = o.loadFromPO(Me.IDLigneCmdFour)
            Case eCertifFrom.RO
                Me.Certif = o.loadFromRO(Me.idRep_LgnCmdFour)
            Case eCertifFrom.EO
                Me.Certif = o.loadFromEO(Me.idExc_LgnCmdFour)
            Case Else
                ' Reached only for a value outside the four enum members, since the enum itself
                ' allows any integer.
                Throw New Exception("CLigneReceipt.getCertification : origine des certifs '" & GetValue.ToString & "' non géré.")
        End Select
    End Sub

    'MELMEZO-23 : modules : [create , modify] and BL recup by Kit 
    Private Function IsPODropShipment() As Boolean
        Dim r As Boolean
        Dim sq As String = "SELECT DROPSHIPMENT FROM CMDFOUR WHERE IDCMDFOUR="

        r = dbAccess.executeRequeteSelectUnique(sq)
        Return r
    End Function

    'Sauvegarde de la ligne.
    Friend Sub save(ByVal IDReception As Int32, ByVal IDUser As Int32, ByVal AutoGenerate As Boolean, ByVal flagDropshipment As Boolean)
        Dim DateFabChaine As String
        Dim DatePerimChaine As String
        Dim DateSortieChaine As String

        Dim QteRecueUOMBase As Decimal
        Dim IDDiscrepancy, IDInspectionList As Int32

        Dim flagAutoGenerateOff As Boolean
        Dim QteRestanteCmdClientUOMBase As Decimal
        Dim QteReserveUOMBase As Decimal

        QteRestanteCmdClientUOMBase = 0
        QteReserveUOMBase = 0

        ' False only when AutoGenerate and flagDropshipment are both True; in that case the
        ' order-line reservation is skipped. Any other combination, e.g. AutoGenerate True and
        ' flagDropshipment False, leaves it on.
        flagAutoGenerateOff = Not (AutoGenerate And flagDropshipment)

        'Obtenir l'idelivery
        Tool.setAccesBD(Me.dbAccess)
        ' The new id must be set before the child saves, which all key on IDLigne.
        Me.IDLigne = Tool.getFirstID("LGNE", "IDLGNE")
        'MELMEZO-89
        'Line will be saved
        Me.m_FlagHasBeenModified = False

        'Enregistrement de la ligne de débarquement
        If DateFab = Nothing Then
            DateFabChaine = "NULL"
        Else
            DateFabChaine = """" & DateFab & """"
        End If
        If DatePeremption = Nothing Then
            DatePerimChaine = "NULL"
        Else
            DatePerimChaine = """" & DatePeremption & """"
        End If
        If DateSortie = Nothing Then
            DateSortieChaine = "NULL"
        Else
            DateSortieChaine = """" & DateSortie & """"
        End If

        ' With QteRecue zero, the base quantity stays 0 and no conversion is asked for.
        If QteRecue <> 0 Then
            QteRecueUOMBase = Tool.ConvertQteUOMRef(QteRecue, IDPN, IDUOMReception)
        End If

        ' Saving first gives a new inspection list its id, which is then copied into the row.
        EnregistreInspectionList(IDUser)

        If Not InspectionList Is Nothing Then
            IDInspectionList = InspectionList.IDInspectionList
            IDDiscrepancy = InspectionList.Discrepancy.IDDiscrepancy
        End If

        ' Stored as 1 or 0 in the DISCREPANCY column; getListe excludes such lines from the
        ' remaining-quantity total.
        Dim bDiscrepancy As Boolean = CInspectionList.getDiscrepancyState(InspectionList)

        ' si pas de localisation forcer la valeur 1
        If IDLocalisation = Nothing Then
            IDLocalisation = 1
            dbAccess.executeRequeteAction("UPDATE STOCK SET IDLOCALISATION =" & IDLocalisation & " WHERE IDDEPOT = " & IDDepot & " AND IDREF = " & IDPN & " AND IDLOCALISATION = 0")
        End If

        Dim Requete As New Text.StringBuilder

        Requete.Append("INSERT INTO LGNE(IDLGNE, SELECTION, IDREF, RANGPARENT, IDRECE, IDCOND, ")
        Requete.Append("IDDEVISE, IDLGNCMDFOUR, IDDEPOT, IDLOCALISATION, QTE, QTEUOMBASE, PRIX, RANG, ")
        Requete.Append("IDUOM, SN, BN, DATEFAB, DATESORTIE, DATEPEREMPTION, IDINSPECTIONLIST, ")
        Requete.Append("IDDISCREPANCY, DISCREPANCY, IDLGNSAUTO, idrep_lgncmdclient, idrep_lgncmdfour, ")
        Requete.Append("idexc_lgncmdclient, idexc_lgncmdfour, ")
        'Pdt DALSAVIO : 2011 09 01 --------------------------------
        Requete.Append(" amdt, csn, tsn, cso, tso, warranty_month, warranty_hours, warranty_cycles, ")
        '-----------------------------------------------------------
        Requete.Append("availableforsale, internalnumber, [USER], DATE) VALUES(")
        Requete.Append(IDLigne).Append(", ")
        ' Convert.ToSingle turns True into 1 and False into 0.
        Requete.Append(Convert.ToSingle(Selection)).Append(", ")
        Requete.Append(IDPN).Append(", ")
        Requete.Append(RangParent).Append(", ")
        Requete.Append(IDReception).Append(", ")
        Requete.Append(IDConditionRecu).Append(", ")
        Requete.Append(IDDevise).Append(", ")
        Requete.Append(CConvert.ValueToDbString(IDLigneCmdFour, 0)).Append(", ")
        Requete.Append(IDDepot).Append(", ")
        Requete.Append(IDLocalisation).Append(", ")
        Requete.Append(QteRecue).Append(", ")
        Requete.Append(QteRecueUOMBase).Append(", ")
        Requete.Append(PrixUnitaire).Append(", ")
        Requete.Append(Rang).Append(", ")
        ' Closes the UOM value, then writes SN and BN between double quotes with their own double
        ' quotes doubled.
        Requete.Append(IDUOMReception).Append(", """).Append(Replace(SN, """", """""") & """, """ & Replace(BN, """", """""") & """, ")
        Requete.Append(DateFabChaine).Append(", ")
        Requete.Append(DateSortieChaine).Append(", ")
        Requete.Append(DatePerimChaine).Append(", ")
        Requete.Append(CConvert.ValueToDbString(IDInspectionList, 0)).Append(", ")
        Requete.Append(IDDiscrepancy).Append(", ")
        Requete.Append(Convert.ToSingle(bDiscrepancy)).Append(", ")
        Requete.Append(CConvert.ValueToDbString(Me.IDLgnsDropShipment, 0)).Append(", ")

        ' Each of the four linked repair and exchange ids is written as null when zero.
        If Me.idRep_LgnCmdClient = 0 Then
            Requete.Append("null, ")
        Else
            Requete.Append(Me.idRep_LgnCmdClient).Append(", ")
        End If
        If Me.idRep_LgnCmdFour = 0 Then
            Requete.Append("null, ")
        Else
            Requete.Append(Me.idRep_LgnCmdFour).Append(", ")
        End If
        If Me.idExc_LgnCmdClient = 0 Then
            Requete.Append("null, ")
        Else
            Requete.Append(Me.idExc_LgnCmdClient).Append(", ")
        End If
        If Me.idExc_LgnCmdFour = 0 Then
            Requete.Append("null, ")
        Else
            Requete.Append(Me.idExc_LgnCmdFour).Append(", ")
        End If

        'Pdt DALSAVIO : 2011 09 01 --------------------------------
        If AMDT = "" Then
            Requete.Append("null, ")
        Else
            Requete.Append("'" & Replace(AMDT.ToString, "'", "''") & "', ")
        End If
        If CSN = "" Then
            Requete.Append("null, ")
        Else
            ' The counter text goes through ToSqlNumber, so "12.5" is inserted as 12.5 and text
            ' that is not a plain number throws before the insert runs.
            Requete.Append(ToSqlNumber(CSN) & ", ")
        End If
        If TSN = "" Then
            Requete.Append("null, ")
        Else
            Requete.Append(ToSqlNumber(TSN) & ", ")
        End If
        If CSO = "" Then
            Requete.Append("null, ")
        Else
            Requete.Append(ToSqlNumber(CSO) & ", ")
        End If
        If TSO = "" Then
            Requete.Append("null, ")
        Else
            Requete.Append(ToSqlNumber(TSO) & ", ")
        End If

        ' Warranty values are inserted even when zero.
        Requete.Append(Warranty_Month.ToString & ", ")
        Requete.Append(Warranty_Hours.ToString & ", ")
        Requete.Append(Warranty_Cycles.ToString & ", ")
        '-----------------------------------------------------------

        'MELMEZO-126 - Mantis 6733 - adding a boolean flag in delivery/receipt in order
        'to identify pns which are available for sale
        Requete.Append(CStr(Convert.ToSingle(AvailableForSale)) & ", ")

        ' Unlike SN and BN, this value is single-quoted with apostrophes doubled.
        Requete.Append("'" & Replace(InternalNumber, "'", "''") & "', ")
        ' The row records the user and the current time in the current culture's default date
        ' format.
        Requete.Append(IDUser).Append(", """).Append(DateTime.Now).Append(""")")
        dbAccess.executeRequeteAction(Requete.ToString)
        ' The child tables are written after the insert; characteristics and fees first delete any
        ' rows already under IDLigne.
        EnregistreCaracteristiques(IDUser)
        EnregistreFrais(IDUser)
        EnregistreCertifications(IDUser)

        'Mise à jour de la réservation liée à la ligne de commande fournisseur.
        If Me.IDLigneCmdFour <> 0 Then
            If Selection Then


                ' Reads the customer line behind the order line: its ordered quantity divided by
                ' its UOM value and its delivered quantity multiplied by that value. The single
                ' row of the order line is read directly.
                Dim dsCmd As DataSet = dbAccess.executeRequeteSelect("SELECT LGNCMDFOUR.IDLGNCMDCLIENT, VLGNCMDCLIENT.QTE / ISNULL(UOMPN.VALEUR, 1) AS QTECMD, " &
                                                "VLGNCMDCLIENT.QTEDELIVERED * ISNULL(UOMPN.VALEUR, 1) AS QTEDELIVERED " &
                                                "FROM LGNCMDFOUR " &
                                                    "LEFT JOIN VLGNCMDCLIENT ON LGNCMDFOUR.IDLGNCMDCLIENT = VLGNCMDCLIENT.IDLGNCMDCLIENT " &
                                                    "LEFT JOIN UOMPN ON VLGNCMDCLIENT.IDUOMV = UOMPN.IDUOM AND UOMPN.IDREF = VLGNCMDCLIENT.IDREF " &
                                                "WHERE IDLGNCMDFOUR = " & Me.IDLigneCmdFour)

                ' Zero when the order line has no customer line; then no reservation is made and
                ' only the status update runs.
                Dim IDRequisition As Integer = Converter.ConvertDBNull(dsCmd.Tables(0).Rows(0)("IDLGNCMDCLIENT"), 0)
                Dim QteCmdClient As Decimal = Converter.ConvertDBNull(dsCmd.Tables(0).Rows(0)("QTECMD"), 0)
                Dim QteCmdClientDelivered As Decimal = Converter.ConvertDBNull(dsCmd.Tables(0).Rows(0)("QTEDELIVERED"), 0)

                If IDRequisition <> 0 AndAlso flagAutoGenerateOff Then
                    ' Quantity already reserved for the customer line in QUANTITERESERVE, used to
                    ' find what it still needs.
                    QteReserveUOMBase = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT QTERESERVEUOMBASE FROM QUANTITERESERVE WHERE IDLGNCMDCLIENT = " & IDRequisition), 0)
                    'c un requisition, la qte utilisé doit etre deduite du restant de          


                    If QteRecueUOMBase >= (QteCmdClient - QteReserveUOMBase - QteCmdClientDelivered) Then
                        ' on la jouter que le minimum
                        QteRestanteCmdClientUOMBase = QteCmdClient - QteReserveUOMBase - QteCmdClientDelivered
                    Else
                        ' The reservation is capped at what the customer line still needs (ordered
                        ' minus reserved minus delivered). Example: ordered 10, reserved 3,
                        ' delivered 2 leaves 5; receiving 8 reserves 5, receiving 4 reserves 4. If
                        ' the need is 0 or less, nothing is reserved.
                        QteRestanteCmdClientUOMBase = QteRecueUOMBase
                    End If
                    ' la restant doit etre positif pour enregister dans la table reserve quand on veut ajouter la req dans reception
                    If QteRestanteCmdClientUOMBase > 0 Then
                        ' Looks for a selected line in the same receipt whose RANGPARENT equals
                        ' this line's RANG, on condition that this line is stored unselected.
                        Dim idlgnesel As String = "select isnull(lgne2.idlgne,0) from lgne left join rece on rece.idrece = lgne.idrece left join lgne as lgne2 on " &
                                              "lgne2.rangparent = lgne.rang and lgne2.idrece = lgne.idrece and lgne2.selection = 1" &
                                              "where lgne.idlgne = " & Me.IDLigne & " and lgne.selection = 0"
                        Dim dsrece As DataSet = dbAccess.executeRequeteSelect(idlgnesel)

                        ' The reservation goes on this line unless the query above found a child
                        ' line with a non-zero id.
                        Dim idLigneReservee As Integer = Me.IDLigne
                        If dsrece.Tables(0).Rows.Count <> 0 Then
                            If Not dsrece.Tables(0).Rows(0)("idlgne") = 0 Then
                                idLigneReservee = dsrece.Tables(0).Rows(0)("idlgne")
                            End If


                        End If


                        ' One RESESTOCK row with RANG 1 holds the capped base quantity for the
                        ' customer line.
                        dbAccess.executeRequeteAction("INSERT INTO RESESTOCK(IDLGNCMDCLIENT, IDLGNE, QTEUOMBASE, RANG) VALUES(" & IDRequisition & ", " & idLigneReservee & ", " & QteRestanteCmdClientUOMBase & ", 1)")
                    End If
                    QteRestanteCmdClientUOMBase = QteRestanteCmdClientUOMBase + QteReserveUOMBase

                End If
                ' Recomputes the customer order status now that the reservation exists.
                MiseAJourStatutRequisition()
            End If
        ElseIf idRep_LgnCmdFour <> 0 AndAlso Selection Then
            ' For a repair order line, a reservation of quantity 1 is made only when the repair
            ' order line has a non-zero customer line.
            Dim hasRepCmdClient As Boolean = dbAccess.executeRequeteSelectUnique("select isnull(idrep_lgncmdclient,0) from rep_lgncmdfour where id = " & Me.idRep_LgnCmdFour) > 0
            If hasRepCmdClient Then
                Dim req As String = "insert into resestock (idlgne, qteuombase,rang, idrep_lgncmdclient) values (" & Me.IDLigne & ", 1, 1, " & Me.idRep_LgnCmdClient & ")"

                dbAccess.executeRequeteAction(req)

            End If
        ElseIf idExc_LgnCmdClient <> 0 AndAlso Selection Then
            ' Exchange type of the customer exchange document that owns this customer exchange
            ' line.
            Dim tmpLong As Integer = dbAccess.executeRequeteSelectUnique("select idexctype from exc_cmdclient where id = (select iddocparent from exc_lgncmdclient where id = " & Me.idExc_LgnCmdClient & ")")
            ' Types 1 and 3 get no reservation; 2 and 4 reserve quantity 1 against the supplier
            ' exchange line tied to this customer exchange line; any other type throws after the
            ' line and its children have already been written.
            If tmpLong = 1 Or tmpLong = 3 Then
                ' pas de réservation pour ces types d'échange
            ElseIf tmpLong = 2 Or tmpLong = 4 Then
                Dim idExc_LgnCmdFour As Integer = dbAccess.executeRequeteSelectUnique("select id from exc_lgncmdfour where idexc_lgncmdclient = " & Me.idExc_LgnCmdClient)
                Dim strSQL As String = "insert into resestock (idlgne, qteuombase, rang, idexc_lgncmdfour) values (" & Me.IDLigne & ", 1, 1, " & idExc_LgnCmdFour & ")"
                dbAccess.executeRequeteAction(strSQL)
            Else
                Throw New Exception("CLigneReceipt.save : type d'echange client non géré.")
            End If
        ElseIf idExc_LgnCmdFour <> 0 AndAlso Selection Then
            ' For a supplier exchange line, the quantity 1 reservation is recorded against its
            ' customer exchange line.
            Dim idExc_LgnCmdClient As Integer = dbAccess.executeRequeteSelectUnique("select idexc_lgncmdclient from exc_lgncmdfour where id = " & Me.idExc_LgnCmdFour)
            Dim strSQL As String = "insert into resestock (idlgne, qteuombase, rang, idexc_lgncmdclient) values (" & Me.IDLigne & ", 1, 1, " & idExc_LgnCmdClient & ")"
            dbAccess.executeRequeteAction(strSQL)
        End If
        'Ajout de la ligne de sortie si la ligne est un Return Vendor.
        If Selection Then
            ' Runs after the line is written, because the outgoing line refers to IDLigne.
            AjoutLigneSortieSiReturnVendor(IDUser)
        End If


        'MAJ du Prix pièce.
        If Selection Then
            ' Recorded last, so the price row can join the inserted line to its receipt date.
            UpdatePrixPiece(IDUser)
        End If
    End Sub

    'jira MELMEZO-9
    Public Sub AjoutLigneSortieSiReturnVendor(ByVal IDUser As Integer)
        ' Creates the outgoing line only when the inspection list exists, its discrepancy
        ' correction has a non-zero operator, and the correction is not marked as stock entry. The
        ' outgoing line ships the full received quantity in the reception UOM and points back to
        ' this line; the reservations held by this line are then deleted so the returned quantity
        ' is no longer reserved.
        Dim bFlag As Boolean = (Not Me.InspectionList Is Nothing AndAlso Me.InspectionList.Discrepancy.Correction.IDOperateurCorrection <> 0 AndAlso
                                Not Me.InspectionList.Discrepancy.Correction.EntreeEnStock)
        'Return Vendor : on crée une ligne de sortie avec la qté reçue (et idUOMReception)
        If bFlag Then
            Dim ld As New CLigneDelivery
            ld.IDLigneEntree = IDLigne
            ld.QteExpediee = QteRecue
            ld.IDUOMExpedition = IDUOMReception
            ld.Selection = True
            ld.IDPN = IDPN
            ld.setAccesBD(dbAccess)

            ld.save(IDUser, 2, -1, 0)
            dbAccess.executeRequeteSelect("DELETE FROM RESESTOCK WHERE IDLGNE=" & Me.IDLigne)
        End If
    End Sub

    'fonction de modification (dans réception) d'une ligne de reception, equivalent fonctionnel de save
    Friend Sub modify(ByVal IDUser As Integer, ByVal AutoGenerate As Boolean, ByVal flagDropshipment As Boolean)
        Dim DateFabChaine As String
        Dim DatePerimChaine As String
        Dim DateSortieChaine As String
        Dim QteRecueUOMBase As Decimal
        Dim IDDiscrepancy, IDInspectionList As Int32

        Dim QteReserveUOMBase As Decimal = 0
        Dim QteRestanteCmdClientUOMBase As Decimal = 0
        Dim flagAutoGenerateOff As Boolean = Not (AutoGenerate And flagDropshipment)

        ' Marks the line as modified, unlike save, which clears the flag.
        Me.m_FlagHasBeenModified = True


        'Enregistrement de la ligne de débarquement
        If DateFab = Nothing Then
            DateFabChaine = "NULL"
        Else
            DateFabChaine = """" & DateFab & """"
        End If
        If DatePeremption = Nothing Then
            DatePerimChaine = "NULL"
        Else
            DatePerimChaine = """" & DatePeremption & """"
        End If
        If DateSortie = Nothing Then
            DateSortieChaine = "NULL"
        Else
            DateSortieChaine = """" & DateSortie & """"
        End If

        If QteRecue <> 0 Then
            ' The connection is given to the tool here because modify does not set it earlier.
            Tool.setAccesBD(dbAccess)
            QteRecueUOMBase = Tool.ConvertQteUOMRef(QteRecue, IDPN, IDUOMReception)
        End If
        ' A new inspection list gets its id here, and an existing one is updated.
        EnregistreInspectionList(IDUser)
        If Not InspectionList Is Nothing Then
            IDInspectionList = InspectionList.IDInspectionList
            IDDiscrepancy = Me.InspectionList.Discrepancy.IDDiscrepancy

            ' Reloads the inspection list after saving so its state reflects the stored data.
            Me.InspectionList.getInfos("R")

        End If
        Dim bDiscrepancy As Boolean


        bDiscrepancy = CInspectionList.getDiscrepancyState(InspectionList)
        Dim OldSelectionState As Boolean

        'Test Pour vérifier si l'état de la sélection a changé pour une ligne.
        Dim dsTempo As DataSet
        ' Must run before the UPDATE below, which overwrites SELECTION; the DISCREPANCY value is
        ' used later to decide on the outgoing line.
        dsTempo = dbAccess.executeRequeteSelect("SELECT SELECTION, DISCREPANCY, ENTREESTOCK FROM LGNE LEFT JOIN DISCREPANCY ON LGNE.IDDISCREPANCY = DISCREPANCY.IDDISCREPANCY WHERE LGNE.IDLGNE = " & Me.IDLigne)
        OldSelectionState = Converter.ConvertDBNull(dsTempo.Tables(0).Rows(0).Item("SELECTION"), False)

        'Update la ligne de débarquement
        Dim RecupIDRequisition As String
        Dim Requete As New System.Text.StringBuilder
        ' Same columns as the insert in save, except IDRECE, which does not change.
        Requete.Append("UPDATE LGNE SET SELECTION = ").Append(Convert.ToSingle(Selection)).Append(", ")
        Requete.Append("IDCOND = ").Append(IDConditionRecu).Append(", ")
        Requete.Append("IDDEVISE = ").Append(IDDevise).Append(", ")
        Requete.Append("IDUOM = ").Append(IDUOMReception).Append(", ")
        Requete.Append("IDLGNCMDFOUR = ").Append(CConvert.ValueToDbString(IDLigneCmdFour, 0)).Append(", ")
        Requete.Append("IDDEPOT = ").Append(IDDepot).Append(", ")
        Requete.Append("IDLOCALISATION = ").Append(IDLocalisation).Append(", ")
        Requete.Append("IDREF = ").Append(IDPN).Append(", ")
        Requete.Append("QTE = ").Append(QteRecue).Append(", ")
        Requete.Append("QTEUOMBASE = ").Append(QteRecueUOMBase).Append(", ")
        Requete.Append("PRIX = ").Append(PrixUnitaire).Append(", ")
        Requete.Append("RANG = ").Append(Rang).Append(", ")
        Requete.Append("RANGPARENT = ").Append(RangParent).Append(", ")
        ' SN, BN and InternalNumber are written between double quotes with their own double quotes
        ' doubled.
        Requete.Append("SN = """).Append(Replace(SN, """", """""") & """, ")
        Requete.Append("BN = """).Append(Replace(BN, """", """""") & """, ")
        Requete.Append("INTERNALNUMBER = """).Append(Replace(InternalNumber, """", """""") & """, ")
        Requete.Append("DATEFAB = ").Append(DateFabChaine).Append(", ")
        Requete.Append("DATESORTIE = ").Append(DateSortieChaine).Append(", ")
        Requete.Append("DATEPEREMPTION = ").Append(DatePerimChaine).Append(", ")
        Requete.Append("IDINSPECTIONLIST = ").Append(CConvert.ValueToDbString(IDInspectionList, 0)).Append(", ")
        Requete.Append("IDDISCREPANCY = ").Append(IDDiscrepancy).Append(", ")
        Requete.Append("DISCREPANCY = ").Append(Convert.ToSingle(bDiscrepancy)).Append(", ")
        Requete.Append("IDLGNSAUTO = ").Append(CConvert.ValueToDbString(IDLgnsDropShipment, 0)).Append(", ")

        'reprise unification
        If Me.idRep_LgnCmdClient = 0 Then
            RecupIDRequisition = "null"
        Else
            RecupIDRequisition = Me.idRep_LgnCmdClient.ToString
        End If
        Requete.Append("idrep_lgncmdclient = ").Append(RecupIDRequisition).Append(", ")
        If Me.idRep_LgnCmdFour = 0 Then
            RecupIDRequisition = "null"
        Else
            RecupIDRequisition = Me.idRep_LgnCmdFour.ToString
        End If
        Requete.Append("idrep_lgncmdfour = ").Append(RecupIDRequisition).Append(", ")
        If Me.idExc_LgnCmdClient = 0 Then
            RecupIDRequisition = "null"
        Else
            RecupIDRequisition = Me.idExc_LgnCmdClient.ToString
        End If
        Requete.Append("idexc_lgncmdclient = ").Append(RecupIDRequisition).Append(", ")
        If Me.idExc_LgnCmdFour = 0 Then
            RecupIDRequisition = "null"
        Else
            RecupIDRequisition = Me.idExc_LgnCmdFour.ToString
        End If
        Requete.Append("idexc_lgncmdfour = ").Append(RecupIDRequisition).Append(", ")

        With Requete
            If AMDT = "" Then
                .Append("amdt = null, ")
            Else
                .Append("amdt = '" & Replace(AMDT, "'", "''") & "', ")
            End If
            If CSN = "" Then
                .Append("csn = null, ")
            Else
                .Append("csn = " & ToSqlNumber(CSN) & ", ")
            End If
            If TSN = "" Then
                .Append("tsn = null, ")
            Else
                .Append("tsn = " & ToSqlNumber(TSN) & ", ")
            End If
            If CSO = "" Then
                .Append("cso = null, ")
            Else
                .Append("cso = " & ToSqlNumber(CSO) & ", ")
            End If
            If TSO = "" Then
                .Append("tso = null, ")
            Else
                .Append("tso = " & ToSqlNumber(TSO) & ", ")
            End If
            ' Zero warranty values become null here, while save inserts them as 0.
            If Warranty_Month = 0 Then
                .Append("warranty_month = null, ")
            Else
                .Append("warranty_month = " & Warranty_Month & ", ")
            End If
            If Warranty_Hours = 0 Then
                .Append("warranty_hours = null, ")
            Else
                .Append("warranty_hours = " & Warranty_Hours & ", ")
            End If
            If Warranty_Cycles = 0 Then
                .Append("warranty_cycles = null, ")
            Else
                .Append("warranty_cycles = " & Warranty_Cycles & ", ")
            End If
            'MELMEZO-126 - Mantis 6733 - adding a boolean flag in delivery/receipt in order
            'to identify pns which are available for sale
            Requete.Append("availableforsale = ").Append(Convert.ToSingle(AvailableForSale)).Append(", ")

        End With

        Requete.Append("[USER] = ").Append(IDUser).Append(", ")
        Requete.Append("DATE = """).Append(DateTime.Now).Append(""" ")
        ' Only this line's row is updated.
        Requete.Append("WHERE LGNE.IDLGNE = ").Append(IDLigne)
        dbAccess.executeRequeteAction(Requete.ToString)
        ' Characteristics and fees are deleted and reinserted, so removing an entry from the
        ' arrays removes it from the database.
        EnregistreCaracteristiques(IDUser)
        EnregistreFrais(IDUser)

        EnregistreCertifications(IDUser)

        ' Skipping lines that were already selected keeps a second modify from reserving the same
        ' quantity again.
        If Not OldSelectionState Then
            If IDLigneCmdFour <> 0 Then
                If Selection Then
                    ' récuperation de la quantité commandée par le client
                    Dim dsCmd As DataSet = dbAccess.executeRequeteSelect("SELECT LGNCMDFOUR.IDLGNCMDCLIENT, LGNCMDCLIENT.QTE / ISNULL(UOMPN.VALEUR, 1) AS QTECMD FROM LGNCMDFOUR LEFT JOIN LGNCMDCLIENT ON LGNCMDFOUR.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT LEFT JOIN UOMPN ON LGNCMDCLIENT.IDUOMV = UOMPN.IDUOM AND UOMPN.IDREF = LGNCMDCLIENT.IDREF WHERE IDLGNCMDFOUR = " & Me.IDLigneCmdFour)
                    Dim IDRequisition As Integer = Converter.ConvertDBNull(dsCmd.Tables(0).Rows(0).Item("IDLGNCMDCLIENT"), 0)
                    Dim QteCmdClient As Integer = Converter.ConvertDBNull(dsCmd.Tables(0).Rows(0).Item("QTECMD"), 0)
                    ' The reserved quantity is the smaller of the ordered quantity and the
                    ' received base quantity; e.g. ordered 6 and received 10 reserves 6, ordered 6
                    ' and received 4 reserves 4.
                    If IDRequisition <> 0 AndAlso flagAutoGenerateOff Then

                        If (QteReserveUOMBase = dbAccess.executeRequeteSelectUnique("SELECT QTEUOMBASE FROM RESESTOCK WHERE IDLGNCMDCLIENT = " & IDRequisition & " AND IDLGNE = " & IDLigne)) And (QteReserveUOMBase > 0) Then
                            'AjoutQte
                            dbAccess.executeRequeteAction("UPDATE RESESTOCK SET QTEUOMBASE = " & Math.Min(QteCmdClient, QteRecueUOMBase) & " WHERE IDLGNCMDCLIENT = " & IDRequisition & " AND IDLGNE = " & IDLigne)
                        Else                 'Creation
                            dbAccess.executeRequeteAction("INSERT INTO RESESTOCK(IDLGNCMDCLIENT, IDLGNE, QTEUOMBASE, RANG) VALUES(" & IDRequisition & ", " & IDLigne & ", " & Math.Min(QteCmdClient, QteRecueUOMBase) & ", 1)")
                        End If
                        QteRestanteCmdClientUOMBase = Math.Min(QteCmdClient, QteRecueUOMBase)
                    End If
                    ' The status is recomputed whether or not a reservation was made.
                    MiseAJourStatutRequisition()
                End If
            End If

        End If
        'ajout de la ligne de sortie si retour vendor
        If Selection Then
            ' The outgoing line is considered when the line has just become selected, or when it
            ' was already selected and had a discrepancy.
            If (Not OldSelectionState) OrElse ((OldSelectionState) AndAlso Converter.ConvertDBNull(dsTempo.Tables(0).Rows(0).Item("DISCREPANCY"), False)) Then
                AjoutLigneSortieSiReturnVendor(IDUser)
            End If
        End If

        'MAJ du Prix pièce.
        If Selection Then
            ' Each modify of a selected line adds a new price row.
            UpdatePrixPiece(IDUser)
        End If
    End Sub

    'Enregistre l'inspection list
    Private Sub EnregistreInspectionList(ByVal IDUser As Int32)
        ' An inspection list with id 0 is new: it gets an id from RESULTATINSPECTIONE and is
        ' saved. Any other id is updated. Both use mode "R" and the line's connection. With no
        ' inspection list nothing happens.
        Tool.setAccesBD(dbAccess)
        If Not InspectionList Is Nothing Then
            If InspectionList.IDInspectionList = 0 Then
                InspectionList.IDInspectionList = Tool.getFirstID("RESULTATINSPECTIONE", "IDINSPECTIONLIST")
                'Enregistrement de l'inspectionlist.
                InspectionList.setAccesBD(dbAccess)
                InspectionList.save(IDUser, "R")
            Else
                InspectionList.setAccesBD(dbAccess)
                InspectionList.modify(IDUser, "R", False)
            End If
        End If
    End Sub

    'enregistre les caractéristiques de la ligne de reception
    Protected Sub EnregistreCaracteristiques(ByVal IDUser As Integer)
        'Suppression des caractéristiques existantes.
        dbAccess.executeRequeteAction("DELETE FROM CARACTLGNE WHERE IDLGNE = " & Me.IDLigne)
        ' After the delete, a Nothing array leaves the line with no characteristics.
        If Not Caracteristiques Is Nothing Then
            Dim UpperLimit As Integer = Caracteristiques.GetUpperBound(0)
            Dim LowerLimit As Integer = 0
            Dim i As Integer
            Dim oCaract As SCaracteristique
            'Enregistrement des nouvelles.
            For i = LowerLimit To UpperLimit
                oCaract = Caracteristiques(i)
                ' Every entry needs a Caracteristique object; each value goes between double
                ' quotes with embedded double quotes doubled, with the user and current time.
                dbAccess.executeRequeteAction("INSERT INTO CARACTLGNE(IDCARACT, IDLGNE, VALEUR, [USER], DATE) VALUES(" & oCaract.Caracteristique.IDCaracteristique & ", " & IDLigne & ", """ & _
                Replace(oCaract.Valeur, """", """""") & """, " & IDUser & ", """ & _
                DateTime.Now.ToString & """)")
            Next
        End If
    End Sub
    ''' <summary>
    ''' Deletes the line's FRAISLGNE rows and inserts one per entry of Frais. Each entry gets a new
    ''' IDFraisLigne, written back into the array. Values are written with the invariant culture, so
    ''' 12,5 in a French culture is sent as 12.5.
    ''' </summary>
    Public Sub EnregistreFrais(ByVal IDUser As Integer)
        'Suppression des frais existants.
        dbAccess.executeRequeteAction("DELETE FROM FRAISLGNE WHERE IDLGNE = " & Me.IDLigne)
        If Not Me.Frais Is Nothing Then
            Dim UpperLimit As Integer = Frais.GetUpperBound(0)
            Dim LowerLimit As Integer = 0
            Dim i As Integer
            Dim oFrais As CFrais
            'Enregistrement des nouvelles.
            For i = LowerLimit To UpperLimit
                Tool.setAccesBD(dbAccess)
                ' The new id is stored in the array entry before the insert reads it through
                ' oFrais.
                Frais(i).IDFraisLigne = Tool.getFirstID("FRAISLGNE", "IDFRAISLGNE")
                oFrais = Frais(i)
                dbAccess.executeRequeteAction("INSERT INTO FRAISLGNE(IDFRAISLGNE, IDFRAIS, IDLGNE, VALEUR, IDDEVISE, [USER], DATE) VALUES(" & oFrais.IDFraisLigne & ", " & _
                                          oFrais.IDFrais & ", " & IDLigne & ", " & _
                                          oFrais.Valeur.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & _
                                          oFrais.IDDevise & ", " & _
                                          IDUser & ", """ & _
                                          DateTime.Now.ToString & """)")
            Next
        End If
    End Sub

    'Enregistre les certifications associés à la ligne.
    Protected Sub EnregistreCertifications(ByVal IDUser As Integer)
        ' Certif and IDLigne are passed to CCertif_lgne.save, so IDLigne must already hold this
        ' line's id.
        Dim o As New CCertif_lgne(dbAccess)
        o.save(Me.IDLigne, Me.Certif, IDUser)
    End Sub

    'delete
    Public Sub del()
        ' Deletes the line currently held in IDLigne through the shared method.
        del(Me.IDLigne, dbAccess)
    End Sub

    ''' <summary>
    ''' Removes a receipt line and everything hanging off it: photo files, inspection results,
    ''' discrepancy, characteristics, fees, certifications, price fees and prices. It then updates
    ''' the customer order status and deletes the outgoing lines that reference the line. The LGNE
    ''' row is deleted last, because several of these statements find their rows through subqueries
    ''' on it.
    ''' </summary>
    Public Shared Sub del(ByVal idlgne As Integer, ByRef dbAccess As CDBAccess)
        Dim ds, dsCommercial As DataSet
        Dim ProductService As New CReceipt
        ProductService.setAccesBD(dbAccess)

        '#Region "Mantis 7329: Ajout de photos sur récéption "

        Dim listephotos As CReceipt.sPicturesInfos = ProductService.getPhotosInfos(idlgne, False)
        Dim Attachment As New CFileManager_SPM
        ' PN is read through the line's REF and used as the folder under which the photos are
        ' kept.
        Dim PN As String = dbAccess.executeRequeteSelectUnique("select pn from lgne l left join ref r on r.idref = l.idref where idlgne = " & idlgne)
        For Each Photo As CFileInfos_SPM In listephotos.list
            ' Each photo file is deleted from disk before any database row, using its real file
            ' name inside the PN folder.
            My.Computer.FileSystem.DeleteFile(Attachment.getFolder(PN & "\" & Photo.getRealFileName))
        Next
        '#End Region

        'Suppression des données relatives à la réception

        'Suppression d'inspectionlist et discrepancy
        dbAccess.executeRequeteAction("DELETE FROM RESULTATINSPECTIONE WHERE IDINSPECTIONLIST = (SELECT IDINSPECTIONLIST FROM LGNE WHERE IDLGNE = " & idlgne & ")")
        ' These subqueries read IDINSPECTIONLIST and IDDISCREPANCY from the line, so they must run
        ' while the LGNE row still exists.
        dbAccess.executeRequeteAction("DELETE FROM DISCREPANCY WHERE IDDISCREPANCY = (SELECT IDDISCREPANCY FROM LGNE WHERE IDLGNE = " & idlgne & ")")

        'Suppression des caractéristiques et frais liées à la ligne
        dbAccess.executeRequeteAction("DELETE FROM CARACTLGNE WHERE IDLGNE = " & idlgne)
        ' Fee rows on price history go before the price rows themselves, since they are found
        ' through PRIXPN.IDLGNE.
        dbAccess.executeRequeteAction("DELETE FROM FRAISLGNE WHERE IDLGNE = " & idlgne)
        'Suppression des certifs.
        dbAccess.executeRequeteAction("DELETE FROM CERTIF_LGNE WHERE IDdocparent = " & idlgne)
        'Suppression des frais sur prix.
        dbAccess.executeRequeteAction("DELETE FROM FRAISPRIXPN WHERE IDPRIXPN IN (SELECT IDPRIXPN FROM PRIXPN WHERE IDLGNE = " & idlgne & ")")
        'Suppression de l'historique des prix.
        dbAccess.executeRequeteAction("DELETE FROM PRIXPN WHERE IDLGNE = " & idlgne)
        'Mise à jour de la requisition.
        MiseAJourStatutRequisition(idlgne, dbAccess)

        'Suppression des lignes de sortie liées à la ligne d'entrée
        ds = dbAccess.executeRequeteSelect("select idlgns from se where idlgne = " & idlgne)
        ' Each outgoing line id listed in se for this line is deleted through
        ' CLigneDelivery.del(False).
        If ds.Tables(0).Rows.Count > 0 Then
            Dim idLgnS As Integer

            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                idLgnS = ds.Tables(0).Rows(i).Item(0)
                Dim oLigneDelivery As New CLigneDelivery
                oLigneDelivery.setAccesBD(dbAccess)
                oLigneDelivery.IDLigne = idLgnS
                oLigneDelivery.del(False)

            Next
        End If

        dsCommercial = dbAccess.executeRequeteSelect("select idlgns from se where idlgne = " & idlgne)
        If dsCommercial.Tables.Count = 1 Then

            Dim idLgnS As Integer
            For i As Integer = 0 To dsCommercial.Tables(0).Rows.Count - 1
                idLgnS = dsCommercial.Tables(0).Rows(i).Item(0)
                Dim oLigneDelivery2 As New CLigneDelivery
                oLigneDelivery2.setAccesBD(dbAccess)
                oLigneDelivery2.IDLigne = idLgnS
                oLigneDelivery2.del(False)

            Next
        End If


        'Supression de la ligne.
        dbAccess.executeRequeteAction("DELETE FROM LGNE WHERE IDLGNE = " & idlgne)

    End Sub
    ''' <summary>
    ''' Replaces the connection used by every later call; needed after deserialization, where the
    ''' field is Nothing.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As DRADEREX_DBTools.CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    'Detect the requisition state
    Public Shared Sub MiseAJourStatutRequisition(ByVal idlgne As Integer, ByRef dbAccess As CDBAccess)
        Dim flag As Boolean
        Dim dsRestante As DataSet

        ' Inner joins: the customer order id is only found when the line has both an order line
        ' and a customer line.
        Dim IDRequisition As Integer = dbAccess.executeRequeteSelectUnique("SELECT LGNCMDCLIENT.IDCMDCLIENT FROM LGNE " & _
              "INNER JOIN LGNCMDFOUR ON LGNE.IDLGNCMDFOUR = LGNCMDFOUR.IDLGNCMDFOUR " & _
              "INNER JOIN LGNCMDCLIENT ON LGNCMDFOUR.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT " & _
              "WHERE LGNE.IDLGNE = " & idlgne)

        dsRestante = dbAccess.executeRequeteSelect("SELECT LGNCMDCLIENT.QTE / ISNULL(UOMPN.VALEUR, 1) - SUM(ISNULL(LGNS.QTEUOMBASE, 0)) - SUM(ISNULL(RESESTOCK.QTEUOMBASE, 0)) AS QTERESTANTE " &
        "FROM LGNCMDCLIENT " &
        "LEFT JOIN LGNEXPCLIENT ON LGNCMDCLIENT.IDLGNCMDCLIENT = LGNEXPCLIENT.IDLGNCMDCLIENT " &
        "LEFT JOIN LGNS ON LGNEXPCLIENT.IDLGNS = LGNS.IDLGNS " &
        "LEFT JOIN RESESTOCK ON LGNCMDCLIENT.IDLGNCMDCLIENT = RESESTOCK.IDLGNCMDCLIENT " &
        "LEFT JOIN UOMPN ON LGNCMDCLIENT.IDUOMV = UOMPN.IDUOM AND UOMPN.IDREF = LGNCMDCLIENT.IDREF " &
        "WHERE LGNCMDCLIENT.IDCMDCLIENT = " & IDRequisition & " AND LGNCMDCLIENT.SELECTION = 1 GROUP BY LGNCMDCLIENT.QTE, UOMPN.VALEUR")

        ' Starts True, so an order with no selected customer lines counts as complete.
        flag = True
        For i As Integer = 0 To dsRestante.Tables(0).Rows.Count - 1
            If dsRestante.Tables(0).Rows(i).Item("QTERESTANTE") <> 0 Then
                flag = False
            End If
        Next
        If flag Then
            ' The test compares the single value to 1, so only an existing EXP row for the order
            ' leads to status 15.
            If dbAccess.executeRequeteSelectUnique("SELECT 1 FROM EXP WHERE IDCMDCLIENT = " & IDRequisition) = 1 Then
                dbAccess.executeRequeteAction("UPDATE CMDCLIENT SET" & " IDSTATUT = " & 15 & " WHERE IDCMDCLIENT = " & IDRequisition)
            Else
                dbAccess.executeRequeteAction("UPDATE CMDCLIENT SET" & " IDSTATUT = " & 14 & " WHERE IDCMDCLIENT = " & IDRequisition)
            End If
        Else
            dbAccess.executeRequeteAction("UPDATE CMDCLIENT SET" & " IDSTATUT = " & 13 & " WHERE IDCMDCLIENT = " & IDRequisition)
        End If

    End Sub
    'Detect the requisition state - for work orders
    Public Sub MiseAJourStatutRequisitionFromWorkOrder()
        Dim dsRestante As DataSet

        ' Work order id of the receipt that owns this line; zero ends the method.
        Dim IDRecuPurchaseOrder As Integer = dbAccess.executeRequeteSelectUnique("select idkit_workorder from rece where idrece = (select idrece from lgne where idlgne = " & Me.IDLigne & ")")
        If IDRecuPurchaseOrder = 0 Then Exit Sub
        Dim IDRequisition As Integer = dbAccess.executeRequeteSelectUnique("select idcmdclient from lgncmdclient where idkit_workorder = " & IDRecuPurchaseOrder)
        If IDRequisition = 0 Then Exit Sub

        dsRestante = dbAccess.executeRequeteSelect("SELECT LGNCMDCLIENT.QTE / ISNULL(UOMPN.VALEUR, 1) - SUM(ISNULL(LGNS.QTEUOMBASE, 0)) - SUM(ISNULL(RESESTOCK.QTEUOMBASE, 0)) AS QTERESTANTE " &
        "FROM LGNCMDCLIENT " &
        "LEFT JOIN LGNEXPCLIENT ON LGNCMDCLIENT.IDLGNCMDCLIENT = LGNEXPCLIENT.IDLGNCMDCLIENT " &
        "LEFT JOIN LGNS ON LGNEXPCLIENT.IDLGNS = LGNS.IDLGNS " &
        "LEFT JOIN RESESTOCK ON LGNCMDCLIENT.IDLGNCMDCLIENT = RESESTOCK.IDLGNCMDCLIENT " &
        "LEFT JOIN UOMPN ON LGNCMDCLIENT.IDUOMV = UOMPN.IDUOM AND UOMPN.IDREF = LGNCMDCLIENT.IDREF " &
        "WHERE LGNCMDCLIENT.IDCMDCLIENT = " & IDRequisition & " AND LGNCMDCLIENT.SELECTION = 1 GROUP BY LGNCMDCLIENT.QTE, UOMPN.VALEUR")

        Dim flag As Boolean = True
        For i As Integer = 0 To dsRestante.Tables(0).Rows.Count - 1
            If dsRestante.Tables(0).Rows(i).Item("QTERESTANTE") <> 0 Then
                flag = False
            End If
        Next
        If flag Then
            ' True only when an EXP row exists for the customer order.
            Dim dsExped As Boolean = CBool(dbAccess.executeRequeteSelectUnique("SELECT 1 FROM EXP WHERE IDCMDCLIENT = " & IDRequisition) = 1)
            If dsExped = True Then
                dbAccess.executeRequeteAction("UPDATE CMDCLIENT SET" & " IDSTATUT = " & 15 & " WHERE IDCMDCLIENT = " & IDRequisition)
            Else
                dbAccess.executeRequeteAction("UPDATE CMDCLIENT SET" & " IDSTATUT = " & 14 & " WHERE IDCMDCLIENT = " & IDRequisition)
            End If
        Else
            dbAccess.executeRequeteAction("UPDATE CMDCLIENT SET" & " IDSTATUT = " & 13 & " WHERE IDCMDCLIENT = " & IDRequisition)
        End If

    End Sub
    'MAJ des prix pièce.
    Private Sub UpdatePrixPiece(ByVal IDUser As Integer)
        ' Uses the tool's connection, which save and modify set before calling this method.
        Dim IDPrixPN As Integer = Tool.getFirstID("PRIXPN", "IDPRIXPN")
        dbAccess.executeRequeteAction("INSERT INTO PRIXPN(IDPRIXPN, IDLGNE, IDDEVISE, PRIX, DATEPRIX, QTE, [USER], DATE) SELECT " & _
                                                                      IDPrixPN & ", " & _
                                                                      IDLigne & ", " & _
                                                                      IDDevise & ", " & _
                                                                      PrixUnitaire & ", " &
                                                                      "DATERECE, " & _
                                                                      QteRecue & ", " & _
                                                                      IDUser & ", """ & _
                                                                      DateTime.Now.ToString & """ FROM LGNE INNER JOIN RECE ON LGNE.IDRECE = RECE.IDRECE WHERE LGNE.IDLGNE = " & IDLigne)

        'Suppression de l'historique des frais pour le prix.
        dbAccess.executeRequeteAction("DELETE FROM FRAISPRIXPN WHERE IDPRIXPN IN (SELECT IDPRIXPN FROM PRIXPN WHERE IDLGNE = " & IDLigne & ")")

        'Enregistrement des frais pour le prix.
        If Not Me.Frais Is Nothing Then
            ' With Frais Nothing, the line ends up with no price fees at all.
            Dim UpperLimit As Integer = Frais.GetUpperBound(0)
            Dim LowerLimit As Integer = 0
            Dim i As Integer
            Dim oFrais As CFrais
            Dim IDFraisPrix As Integer
            'Enregistrement des nouvelles.
            For i = LowerLimit To UpperLimit
                Tool.setAccesBD(dbAccess)
                oFrais = Frais(i)
                ' Each fee gets its own FRAISPRIXPN id and is tied to the price row created above;
                ' values use the invariant culture.
                IDFraisPrix = Tool.getFirstID("FRAISPRIXPN", "IDFRAISPRIXPN")
                dbAccess.executeRequeteAction("INSERT INTO FRAISPRIXPN(IDFRAISPRIXPN, IDFRAIS, IDPRIXPN, VALEUR, IDDEVISE, [USER], DATE) VALUES(" & IDFraisPrix & ", " & _
                                          oFrais.IDFrais & ", " & IDPrixPN & ", " & _
                                          oFrais.Valeur.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & _
                                          oFrais.IDDevise & ", " & IDUser & ", """ & _
                                          DateTime.Now.ToString & """)")
            Next
        End If

    End Sub
    ''' <summary>
    ''' Returns the LGNS id linked to this line through ES; a result of zero or less throws an
    ''' exception whose message includes the query text.
    ''' </summary>
    Public Function GetIDLgnSFromLgnEntree() As Integer
        Dim Result As Integer
        Dim Sq As String

        Sq = "SELECT LGNS.IDLGNS " & _
            "FROM LGNS " & _
            "LEFT JOIN ES ON ES.IDLGNS=LGNS.IDLGNS " & _
            "WHERE IDLGNE=" & Me.IDLigne

        Result = dbAccess.executeRequeteSelectUnique(Sq)

        If Result <= 0 Then
            Throw New Exception(vbCr & _
                    "++++++++++++++++++++" & vbCr & _
                    "Error in GetIDLgnSFromLgnEntree :" & vbCr & _
                    "REQUEST=" & Sq & vbCr & _
                    "ERROR=id ligne de sortie non correct" & vbCr & _
                    "++++++++++++++++++++")
        End If

        Return Result
    End Function
    ' Detect the requisition state
    Private Sub MiseAJourStatutRequisition()
        ' Calls the shared status update for this line with this instance's connection.
        MiseAJourStatutRequisition(Me.IDLigne, dbAccess)
    End Sub
    'Numeric literal for the counters (csn, tsn, cso, tso).
    Private Shared Function ToSqlNumber(ByVal value As String) As String
        ' Parses with the invariant culture and writes back with it, so the result always uses a
        ' point. Float allows surrounding spaces, a sign, a decimal point and an exponent but not
        ' thousands separators: "1.5E2" gives "150", " 42 " gives "42", "1.50" stays "1.50", and
        ' "1,5" throws FormatException.
        Return Decimal.Parse(value, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
