' Models one outgoing stock line, which is an LGNS row. The line is linked through ES to the
' incoming line (LGNE) it draws from, and through LGNEXPCLIENT to a customer order line and
' shipment. The loaders getInfosPNStock, getInfosPN, getUOM, getCaracteristiques and
' getCertifications fill the public fields from the database. save inserts a new outgoing line,
' modify rewrites an existing one, and del removes it and can put its quantity back into
' reservations. Both save and modify convert the shipped quantity to the base unit and compare it
' with what the incoming line still holds before writing. When the line is selected and not
' flagged, they consume the matching RESESTOCK reservation through MiseAJourQteStock. Every query
' goes through the one dbAccess object, which callers can replace with setAccesBD.
Imports System.Text

''' <summary>
''' Serializable so instances can be copied by serialization. dbAccess is excluded from it, so a
''' deserialized instance has no accessor until setAccesBD is called.
''' </summary>
<Serializable()> _
Public Class CLigneDelivery
    ''' <summary>
    ''' Key of the outgoing row (LGNS.IDLGNS). save allocates it. modify, del and
    ''' GetIDLgnEFromLgnSortie use it to find the row. getInfosPNStock leaves it at 0.
    ''' </summary>
    Public IDLigne As Integer
    ''' <summary>
    ''' Incoming line (LGNE.IDLGNE) that supplies the stock. It is linked to the outgoing row in ES,
    ''' and together with IDLigneCmdClient it keys the RESESTOCK reservation that is consumed or
    ''' restored.
    ''' </summary>
    Public IDLigneEntree As Integer
    ''' <summary>
    ''' When positive, save inserts an SE row pairing the new outgoing line with this id.
    ''' </summary>
    Public IDLgneDropShipment As Integer
    ''' <summary>
    ''' Part key (REF.IDREF). It drives unit and characteristic loading and the conversion to the
    ''' base unit.
    ''' </summary>
    Public IDPN As Integer
    ''' <summary>
    ''' Unit that QteExpediee is expressed in. Tool.ConvertQteUOMRef converts from it to the part's
    ''' base unit before any stock comparison or write.
    ''' </summary>
    Public IDUOMExpedition As Integer
    Public IDUOMCommande As Integer
    Public IDUOMBase As Integer
    Public ConditionCommandee As String
    Public ConditionExpediee As String
    ''' <summary>
    ''' Customer order line. It is written to LGNEXPCLIENT, and it is half of the (order line,
    ''' incoming line) key of RESESTOCK rows in MiseAJourQteStock and del.
    ''' </summary>
    Public IDLigneCmdClient As Integer

    ''' <summary>
    ''' Not serialized. setAccesBD replaces it, and each helper object receives it through
    ''' setAccesBD so all queries share one accessor.
    ''' </summary>
    <NonSerialized()> Dim dbAccess As New AMS_DBTools.CDBAccess
    ''' <summary>
    ''' Tool.setAccesBD is called before Tool queries so that they run on the same accessor as this
    ''' line.
    ''' </summary>
    Dim Tool As New CTools
    Dim Converter As New CConvert

    ''' <summary>
    ''' When True, the line counts as shipped. save and modify then delete the linked reservations
    ''' and may consume RESESTOCK, and del may restore it.
    ''' </summary>
    Public Selection As Boolean
    Public Serialise As Boolean
    Public PN As String
    Public Description As String
    Public SN As String
    Public BN As String
    Public INTERNALNUMBER As String
    Public DateFab As Date
    Public DateSortie As Date
    Public DatePeremption As Date
    Public PrixUnitaire As Decimal
    Public Devise As String
    ''' <summary>
    ''' Expressed in IDUOMExpedition units. A value of 0 skips the conversion, leaving the base
    ''' quantity (delta) at 0.
    ''' </summary>
    Public QteExpediee As Decimal
    Public QteCommandee As Decimal
    Public QteRestante As Decimal
    ''' <summary>
    ''' Set by getInfosPNStock to the quantity available on the incoming line, as an upper bound for
    ''' QteExpediee.
    ''' </summary>
    Public QteMax As Decimal
    Public Rang As Integer
    Public RangParent As Integer
    ''' <summary>
    ''' Filled by getUOM with one entry per unit defined for the part. It keeps its previous
    ''' contents when the part has no units.
    ''' </summary>
    Public UOM() As CUOM
    ''' <summary>
    ''' Filled by getCaracteristiques. Each entry pairs a characteristic definition with its value,
    ''' which is either the default or the stored value for the incoming line.
    ''' </summary>
    Public Caracteristiques() As SCaracteristiqueReceipt
    <Serializable()> Public Structure SCaracteristiqueReceipt
        Public Caracteristique As CCharacteristic
        Public Valeur As String
    End Structure
    Public Depot As String
    Public Localisation As String
    Public UnitCanBeCombined As Boolean

    ''' <summary>
    ''' When set, it is saved through EnregistreInspectionList. Its ids go into the LGNS row, and
    ''' its discrepancy decides whether the line skips stock consumption.
    ''' </summary>
    Public InspectionList As CInspectionList

    Public Certif As CCert

    ''' <summary>
    ''' Cleared at the start of save and modify.
    ''' </summary>
    Friend m_FlagHasBeenModified As Boolean

    Public m_IDCondExpediee As Integer = 0

    ''' <summary>
    ''' Each of these four reference ids is written to LGNEXPCLIENT, or null when 0. When it is
    ''' positive and the line is selected, it also removes the RESESTOCK row keyed by that column
    ''' and IDLigneEntree.
    ''' </summary>
    Public m_idRep_LgnCmdFour As Integer
    Public m_idRep_LgnCmdClient As Integer
    Public m_idExc_LgnCmdClient As Integer
    Public m_idExc_LgnCmdFour As Integer

    ''' <summary>
    ''' Returns the outgoing lines of shipment IDExpedition ordered by RANG. Each row carries its
    ''' incoming line, part, order line, units, depot, location and discrepancy. When the shipment
    ''' has no lines, the Else branch returns nothing, so callers receive Nothing rather than an
    ''' empty DataSet.
    ''' </summary>
    Public Function getListe(ByVal IDRequisition As Integer, ByVal IDExpedition As Integer, ByVal Spread As String, ByVal IDUser As Integer) As DataSet
        Dim Sql As String
        Dim Liste As DataSet
        Tool.setAccesBD(dbAccess)
        ' QTERESTANTE is the order quantity divided by the order unit factor (1 when absent),
        ' minus the base quantity already sent for that order line on other shipments. The current
        ' shipment is excluded, so its own lines are not counted twice. For example, order
        ' quantity 10 with factor 2 and 3 already sent elsewhere gives 10/2 - 3 = 2. Serialized
        ' parts report qtecmd as 1.
        Sql = "SELECT LGNCMDCLIENT.IDLGNCMDCLIENT, LGNS.IDLGNS, LGNE.IDLGNE," & _
        "LGNE.IDREF AS IDREF, " & _
        "LGNS.RANG, LGNS.RANGPARENT, REF.SERIALISE,REF.IDUOMBASE, LGNS.SELECTION, LGNE.IDCOND AS IDCONDEXP  , REF.PN AS PN, " & _
        "DESCRIPTION.LIBELLE AS DESCRIPTION, CONDCMD.LIBELLE AS CONDCMD, case when serialise=1 then 1 else ISNULL(LGNCMDCLIENT.QTE, 0) end as qtecmd, LGNCMDCLIENT.IDUOMV AS IDUOMCMD, " & _
        "(SELECT (ISNULL(LGNCMDCLIENT2.QTE, 0) / ISNULL(UOMCMD.VALEUR, 1)) - SUM(ISNULL(LGNS2.QTEUOMBASE, 0))" & _
            " FROM LGNCMDCLIENT AS LGNCMDCLIENT2" & _
            " LEFT JOIN LGNEXPCLIENT ON LGNEXPCLIENT.IDLGNCMDCLIENT = LGNCMDCLIENT2.IDLGNCMDCLIENT AND (LGNEXPCLIENT.IDEXP <> " & IDExpedition & " OR LGNEXPCLIENT.IDEXP IS NULL)" & _
            " LEFT JOIN LGNS AS LGNS2 ON LGNEXPCLIENT.IDLGNS = LGNS2.IDLGNS" & _
            " LEFT JOIN UOMPN AS UOMEXP ON LGNS2.IDUOM = UOMEXP.IDUOM AND UOMEXP.IDREF = LGNCMDCLIENT2.IDREF" & _
            " LEFT JOIN UOMPN AS UOMCMD ON LGNCMDCLIENT2.IDUOMV = UOMCMD.IDUOM AND UOMCMD.IDREF = LGNCMDCLIENT2.IDREF" & _
            " WHERE(LGNCMDCLIENT2.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT)" & _
            " GROUP BY LGNCMDCLIENT2.QTE, UOMCMD.VALEUR" & _
        ") AS QTERESTANTE, LGNS.QTE AS QTEEXP, LGNE.QTE AS QTERECUE, " & _
        "LGNS.IDUOM AS IDUOMEXP, CONDEXP.LIBELLE AS CONDEXP, LGNE.SN, LGNE.BN, LGNE.INTERNALNUMBER," & _
        "LGNE.DATEFAB, LGNE.DATESORTIE, LGNE.DATEPEREMPTION, LGNCMDCLIENT.PRIXUNITV, " & _
        "DEVISE.LIBELLE AS DEVISE, 1, " & _
        "TIERS.CODE + ' - ' + TIERS.NOM AS DEPOT, LOCALISATION.LIBELLE AS LOCALISATION, " & _
        "LGNS.IDINSPECTIONLIST, LGNS.IDDISCREPANCY, DISCREPANCY.NUMDOC AS DISCREPANCY " & _
        "FROM LGNS " & _
        "LEFT JOIN ES ON LGNS.IDLGNS = ES.IDLGNS " & _
        "LEFT JOIN LGNE ON ES.IDLGNE = LGNE.IDLGNE " & _
        "LEFT JOIN LGNEXPCLIENT ON LGNS.IDLGNS = LGNEXPCLIENT.IDLGNS " & _
        "LEFT JOIN EXP ON LGNEXPCLIENT.IDEXP = EXP.IDEXP " & _
        "LEFT JOIN LGNCMDCLIENT ON LGNEXPCLIENT.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT " & _
        "LEFT JOIN COND AS CONDCMD ON LGNCMDCLIENT.IDCOND = CONDCMD.IDCOND " & _
        "LEFT JOIN DEVISE ON LGNCMDCLIENT.IDDEVISEV = DEVISE.IDDEVISE " & _
        "LEFT JOIN UOMPN AS UOMCMD ON LGNCMDCLIENT.IDUOMV = UOMCMD.IDUOM AND UOMCMD.IDREF = LGNCMDCLIENT.IDREF " & _
        "LEFT JOIN REF ON LGNE.IDREF = REF.IDREF " & _
        "LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION " & _
        "LEFT JOIN TIERS ON LGNE.IDDEPOT = TIERS.IDTIERS " & _
        "LEFT JOIN STOCK ON STOCK.IDDEPOT=LGNE.IDDEPOT AND STOCK.IDREF=REF.IDREF " & _
        "LEFT JOIN LOCALISATION ON LOCALISATION.IDLOCALISATION=STOCK.IDLOCALISATION " & _
        "LEFT JOIN COND AS CONDEXP ON LGNE.IDCOND = CONDEXP.IDCOND " & _
        "LEFT JOIN DISCREPANCY ON LGNS.IDDISCREPANCY = DISCREPANCY.IDDISCREPANCY " & _
        "WHERE(EXP.IDEXP = " & IDExpedition & ") ORDER BY LGNS.RANG ASC "
        ' The inner subquery repeats IDExpedition, so both concatenations must stay in step when
        ' the filter changes.
        Liste = dbAccess.executeRequeteSelect(Sql)
        If Liste.Tables(0).Rows.Count > 0 Then
            Return Liste
        Else
            'Une liste vide
        End If
    End Function

    ''' <summary>
    ''' Lists the reserved stock for the selected lines of customer order IDRequisition by joining
    ''' RESESTOCK to its incoming lines. The field, table and condition fragments are handed to
    ''' Tool.CreerRequeteFiltre, keyed by Spread with the suffix RESE and by the user.
    ''' </summary>
    Public Function getListeRese(ByVal IDRequisition As Integer, ByVal Spread As String, ByVal IDUser As Integer) As DataSet
        Dim Liste As DataSet
        Dim Sql As String

        Tool.setAccesBD(dbAccess)

        ' The fragments are kept separate because CreerRequeteFiltre assembles the final statement
        ' from them.
        Dim Champs As New StringBuilder
        Champs.Append("LGNCMDCLIENT.IDLGNCMDCLIENT, ")
        Champs.Append("LGNE.IDLGNE, ")
        Champs.Append("LGNE.IDREF AS IDREF, ")
        Champs.Append("REF.SERIALISE, ")
        Champs.Append("REF.IDUOMBASE, ")
        Champs.Append("LGNE.IDCOND AS IDCONDEXP ")
        Dim tables As New StringBuilder
        tables.Append("FROM LGNCMDCLIENT ")
        tables.Append("LEFT JOIN COND AS CONDCMD ON LGNCMDCLIENT.IDCOND = CONDCMD.IDCOND ")
        tables.Append("LEFT JOIN DEVISE ON LGNCMDCLIENT.IDDEVISEV = DEVISE.IDDEVISE ")
        tables.Append("LEFT JOIN UOMPN AS UOMCMD ON LGNCMDCLIENT.IDUOMV = UOMCMD.IDUOM AND UOMCMD.IDREF = LGNCMDCLIENT.IDREF ")
        tables.Append("LEFT JOIN RESESTOCK ON LGNCMDCLIENT.IDLGNCMDCLIENT = RESESTOCK.IDLGNCMDCLIENT ")
        tables.Append("LEFT JOIN LGNE ON RESESTOCK.IDLGNE = LGNE.IDLGNE ")
        tables.Append("LEFT JOIN REF ON LGNE.IDREF = REF.IDREF ")
        tables.Append("LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION ")
        tables.Append("LEFT JOIN TIERS ON LGNE.IDDEPOT = TIERS.IDTIERS ")
        tables.Append("LEFT JOIN STOCK ON LGNE.IDREF = STOCK.IDREF and LGNE.IDDEPOT = STOCK.IDDEPOT ")
        tables.Append("LEFT JOIN LOCALISATION ON STOCK.IDLOCALISATION = LOCALISATION.IDLOCALISATION ")
        tables.Append("LEFT JOIN COND AS CONDEXP ON LGNE.IDCOND = CONDEXP.IDCOND")

        Dim conditions As New StringBuilder
        conditions.Append("WHERE LGNCMDCLIENT.IDCMDCLIENT = " & IDRequisition & " AND LGNCMDCLIENT.SELECTION = 1")

        Sql = Tool.CreerRequeteFiltre(Spread & "RESE", IDUser, Champs.ToString, tables.ToString, Nothing, conditions.ToString, True, True, "", "", "", "")
        ' Any %IDExpedition% token in the generated SQL is replaced with 0, because this list is
        ' not tied to a shipment.
        Sql = Sql.Replace("%IDExpedition%", 0)
        Liste = dbAccess.executeRequeteSelect(Sql)
        Return Liste
    End Function

    ''' <summary>
    ''' Loads the units defined for part IDPN through CUOM.getListe. DBNull columns fall back to the
    ''' defaults passed to ConvertDBNull.
    ''' </summary>
    Public Sub getUOM()
        Dim UOMTool As New CUOM
        UOMTool.setAccesBD(dbAccess)
        Dim Liste As DataSet = UOMTool.getListe(IDPN)

        If Liste.Tables(0).Rows.Count > 0 Then
            ' ReDim without Preserve drops earlier entries, so the array mirrors exactly the rows
            ' just read.
            ReDim UOM(Liste.Tables(0).Rows.Count - 1)
            For i = 0 To Liste.Tables(0).Rows.Count - 1
                UOM(i) = New CUOM
                UOM(i).IDUOM = Converter.ConvertDBNull(Liste.Tables(0).Rows(i).Item("IDUOM"), 0)
                UOM(i).Divisible = Converter.ConvertDBNull(Liste.Tables(0).Rows(i).Item("DIVISIBLE"), False)
                UOM(i).UOM = Converter.ConvertDBNull(Liste.Tables(0).Rows(i).Item("LIBELLE"), "")
                UOM(i).Valeur = Converter.ConvertDBNull(Liste.Tables(0).Rows(i).Item("Valeur"), False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' For each characteristic of the part, the default value VALEURDEF is stored first, then
    ''' GetInfos loads the definition. With GetValue set, the default is replaced by the value saved
    ''' in CARACTLGNE for this incoming line.
    ''' </summary>
    Public Sub getCaracteristiques(ByVal GetValue As Boolean)
        Dim CaracteristiqueTool As New CCharacteristic
        CaracteristiqueTool.setAccesBD(dbAccess)
        Dim Liste As DataSet = CaracteristiqueTool.getListe(IDPN)

        If Liste.Tables(0).Rows.Count > 0 Then
            ReDim Caracteristiques(Liste.Tables(0).Rows.Count - 1)
            For i = 0 To Liste.Tables(0).Rows.Count - 1
                Caracteristiques(i).Caracteristique = New CCharacteristic
                ' Set before GetInfos so the definition is read on this line's accessor.
                Caracteristiques(i).Caracteristique.setAccesBD(dbAccess)
                Caracteristiques(i).Caracteristique.IDCaracteristique = Converter.ConvertDBNull(Liste.Tables(0).Rows(i).Item("IDCARACT"), 0)
                Caracteristiques(i).Valeur = Converter.ConvertDBNull(Liste.Tables(0).Rows(i).Item("VALEURDEF"), Nothing)
                Caracteristiques(i).Caracteristique.GetInfos()
                If GetValue Then
                    ' The lookup uses IDLigneEntree, so the incoming line must be known before
                    ' calling with GetValue True.
                    Caracteristiques(i).Valeur = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT VALEUR FROM CARACTLGNE WHERE IDCARACT = " & Caracteristiques(i).Caracteristique.IDCaracteristique & " AND IDLGNE = " & IDLigneEntree), Nothing)
                    ' An empty value on a list-type characteristic becomes Nothing, so both empty
                    ' forms end up as Nothing.
                    If Caracteristiques(i).Caracteristique.Liste = True AndAlso Caracteristiques(i).Valeur = "" Then
                        Caracteristiques(i).Valeur = Nothing
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Loads the certification attached to the incoming line into Certif, using the same accessor.
    ''' </summary>
    Public Sub getCertifications(ByVal GetValue As Boolean)
        Dim CertifTool As New CCertif_lgns(dbAccess)
        Certif = CertifTool.load(IDLigneEntree)
    End Sub

    ''' <summary>
    ''' Loads part data for IDPN from REF and DESCRIPTION, then units and the default characteristic
    ''' values; GetValue is False, so no per-line values are read. With no REF row the fields keep
    ''' their values, but units and characteristics still reload.
    ''' </summary>
    Public Sub getInfosPN()
        Dim Sql As String

        Sql = "SELECT REF.IDUOMBASE, REF.SERIALISE, REF.PN, DESCRIPTION.LIBELLE AS DESCRIPTION " & _
        "FROM REF " & _
        "LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION " & _
        "WHERE REF.IDREF = " & IDPN

        Dim Liste As DataSet

        Liste = dbAccess.executeRequeteSelect(Sql)

        If Liste.Tables(0).Rows.Count > 0 Then
            Serialise = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("SERIALISE"), False)
            PN = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("PN"), "")
            Description = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("DESCRIPTION"), "")
            IDUOMBase = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("IDUOMBASE"), "")
        End If

        getUOM()
        getCaracteristiques(False)
    End Sub

    ''' <summary>
    ''' Base-unit quantity still in stock for the incoming line, read from LGNESTOCK. save uses it
    ''' as the ceiling for a new outgoing line.
    ''' </summary>
    Private Function getQteUomBaseStock(ByVal idlgne As Integer) As Decimal
        Dim sqlstock As String
        Dim qteDispo As Decimal
        sqlstock = "select qteuombase from lgnestock where idlgne = " & idlgne
        qteDispo = CDec(dbAccess.executeRequeteSelectUnique(sqlstock))
        Return qteDispo
    End Function

    ''' <summary>
    ''' Same as the single-argument version, plus the base quantity this outgoing line already
    ''' holds. modify replaces that quantity, so it counts as available again. For example, stock 4
    ''' plus 6 held by the line gives 10 available for the new quantity.
    ''' </summary>
    Private Function getQteUomBaseStock(ByVal idlgne As Integer, ByVal idlgns As Integer) As Decimal
        Dim sqlstock As String
        Dim qteDispo, qteSortie As Decimal
        sqlstock = "select qteuombase from lgnestock where idlgne = " & idlgne
        qteDispo = CDec(dbAccess.executeRequeteSelectUnique(sqlstock))
        sqlstock = "select qteuombase from lgns where idlgns = " & idlgns
        qteSortie = CDec(dbAccess.executeRequeteSelectUnique(sqlstock))
        qteDispo = qteDispo + qteSortie
        Return qteDispo
    End Function

    ''' <summary>
    ''' Writes a new outgoing line in this order: inspection list, stock check, LGNS row, optional
    ''' SE link, ES link, optional LGNEXPCLIENT row, reservation deletions, then reservation
    ''' consumption. flagResa is an Integer here, and any nonzero value acts as True when passed to
    ''' MiseAJourQteStock.
    ''' </summary>
    Public Sub save(ByVal IDUser As Integer, ByVal IDTypeSortie As Integer, ByVal flagResa As Integer, Optional ByVal IDExpedition As Integer = 0)
        Dim delta As Decimal

        m_FlagHasBeenModified = False

        Tool.setAccesBD(dbAccess)
        ' A fresh IDLGNS is allocated before anything is inserted, and IDLigneDelivery keeps a
        ' copy for the SE row.
        Me.IDLigne = Tool.getFirstID("LGNS", "IDLGNS")
        Dim IDLigneDelivery As Integer = Me.IDLigne
        Dim flagDiscrepancy As Boolean
        ' delta is the shipped quantity in base units. It is the value compared with stock and
        ' stored as QTEUOMBASE.
        If QteExpediee <> 0 Then
            delta = Tool.ConvertQteUOMRef(QteExpediee, Me.IDPN, Me.IDUOMExpedition)
        End If
        ' -1 means no inspection list. It is the same value passed as the second argument to
        ' CConvert.ValueToDbString when these ids are written.
        Dim IDInspectionList As Integer = -1
        Dim IDDiscrepancy As Integer = -1

        '' on prepare les données inspection Discrepancy ''

        EnregistreInspectionList(IDUser)

        ' Read after EnregistreInspectionList, because that call allocates IDInspectionList for a
        ' new list.
        If Not InspectionList Is Nothing Then
            IDInspectionList = InspectionList.IDInspectionList
            IDDiscrepancy = InspectionList.Discrepancy.IDDiscrepancy
        End If

        ' The line is flagged when a discrepancy exists and either nobody has corrected it or the
        ' correction is marked EntreeEnStock. A flagged line is written with DISCREPANCY 1 and its
        ' reservation is not consumed.
        If Not InspectionList Is Nothing AndAlso InspectionList.Discrepancy.IDDiscrepancy <> 0 AndAlso (InspectionList.Discrepancy.Correction.IDOperateurCorrection = 0 OrElse (InspectionList.Discrepancy.Correction.IDOperateurCorrection <> 0 AndAlso InspectionList.Discrepancy.Correction.EntreeEnStock)) Then
            flagDiscrepancy = True
        Else
            flagDiscrepancy = False
        End If

        ' The inspection list is already saved at this point, so a failed check still leaves it
        ' written, but no LGNS row is inserted. For example, 5 available against a delta of 8
        ' throws.
        Dim qteDispo As Decimal = getQteUomBaseStock(IDLigneEntree)
        If qteDispo < delta Then
            Throw New Exception(vbCrLf & "Bug CLigneDelivery.save : somme des quantitées sorties (LGNS) > quantité reçues(LGNE). " & vbCrLf & "Informations: " & vbCrLf & "idlgne = " & Me.IDLigneEntree & vbCrLf & "qteUomBase(à sortir) = " & delta & vbCrLf & "qteDispo = " & qteDispo & vbCrLf)
        End If
        Dim sql As New Text.StringBuilder
        ' Booleans are written as 0 or 1 through Convert.ToSingle. The date is appended with
        ' Date.Now's default text form between double quotes.
        sql.Append("INSERT INTO LGNS(IDLGNS, IDTYPES, SELECTION, IDREF, QTE, QTEUOMBASE, RANGPARENT, RANG, IDUOM, IDINSPECTIONLIST, IDDISCREPANCY, DISCREPANCY, [USER], DATE) VALUES(")
        sql.Append(Me.IDLigne).Append(", ")
        sql.Append(IDTypeSortie).Append(", ")
        sql.Append(Convert.ToSingle(Selection)).Append(", ")
        sql.Append(Me.IDPN).Append(", ")
        sql.Append(Me.QteExpediee).Append(", ")
        sql.Append(delta).Append(", ")
        sql.Append(Me.RangParent).Append(", ")
        sql.Append(Me.Rang).Append(", ")
        sql.Append(Me.IDUOMExpedition).Append(", ")
        sql.Append(CConvert.ValueToDbString(IDInspectionList, -1)).Append(", ")
        sql.Append(CConvert.ValueToDbString(IDDiscrepancy, -1)).Append(", ")
        sql.Append(Convert.ToSingle(flagDiscrepancy)).Append(", ")
        sql.Append(IDUser).Append(", """)
        sql.Append(Date.Now).Append("""")
        sql.Append(")")
        dbAccess.executeRequeteAction(sql.ToString)

        ' Drop-shipment link. It is skipped when the id is 0 or negative.
        If Me.IDLgneDropShipment > 0 Then

            Dim sql8 As String = "insert into se values (" & IDLigneDelivery & ", " & IDLgneDropShipment & ")"
            dbAccess.executeRequeteAction(sql8)
        End If

        ' The ES link is what getListe and del follow from the outgoing line back to its incoming
        ' line.
        sql = New Text.StringBuilder
        sql.Append("INSERT INTO ES(IDLGNE, IDLGNS) VALUES(")
        sql.Append(Me.IDLigneEntree).Append(", ")
        sql.Append(Me.IDLigne).Append(")")
        dbAccess.executeRequeteAction(sql.ToString)

        ' When IDTypeSortie is 2, no LGNEXPCLIENT row is written, so the line is tied to no
        ' shipment or order line and getListe never returns it.
        If IDTypeSortie <> 2 Then
            Dim IDLigneexpclient As Integer = Tool.getFirstID("LGNEXPCLIENT", "IDLGNEXPCLIENT")
            sql = New Text.StringBuilder
            sql.Append("INSERT INTO LGNEXPCLIENT(IDLGNEXPCLIENT, IDLGNS, IDLGNCMDCLIENT, IDREP_LGNCMDFOUR, IDREP_LGNCMDCLIENT, IDEXC_LGNCMDCLIENT, IDEXC_LGNCMDFOUR, IDEXP) VALUES(")
            sql.Append(IDLigneexpclient).Append(", ")
            sql.Append(Me.IDLigne).Append(", ")
            sql.Append(CConvert.ValueToDbString(IDLigneCmdClient, 0)).Append(", ")

            ' Each reference id is written as null when 0 instead of being stored as 0.
            If m_idRep_LgnCmdFour = 0 Then
                sql.Append("null, ")
            Else
                sql.Append(CConvert.ValueToDbString(m_idRep_LgnCmdFour, 0)).Append(", ")
            End If
            If m_idRep_LgnCmdClient = 0 Then
                sql.Append("null, ")
            Else
                sql.Append(CConvert.ValueToDbString(m_idRep_LgnCmdClient, 0)).Append(", ")
            End If
            If m_idExc_LgnCmdClient = 0 Then
                sql.Append("null, ")
            Else
                sql.Append(CConvert.ValueToDbString(m_idExc_LgnCmdClient, 0)).Append(", ")
            End If

            If m_idExc_LgnCmdFour = 0 Then
                sql.Append("null, ")
            Else
                sql.Append(CConvert.ValueToDbString(m_idExc_LgnCmdFour, 0)).Append(", ")
            End If

            ' IDExpedition is 0 when the caller omits it.
            sql.Append(IDExpedition).Append(")")
            dbAccess.executeRequeteAction(sql.ToString())
        End If

        ' Once the line is shipped, its reservation under each given reference is removed for this
        ' incoming line. Non-positive ids skip this step.
        If m_idRep_LgnCmdFour > 0 And Selection = True Then
            Dim sql2 As String = "delete from resestock where idrep_lgncmdfour = " & m_idRep_LgnCmdFour & " and idlgne = " & IDLigneEntree
            dbAccess.executeRequeteAction(sql2)
        End If

        If m_idRep_LgnCmdClient > 0 And Selection = True Then
            Dim sql2 As String = "delete from resestock where idrep_lgncmdclient = " & m_idRep_LgnCmdClient & " and idlgne = " & IDLigneEntree
            dbAccess.executeRequeteAction(sql2)
        End If

        If m_idExc_LgnCmdClient > 0 And Selection = True Then
            Dim sql2 As String = "delete from resestock where idexc_lgncmdclient = " & m_idExc_LgnCmdClient & " and idlgne = " & IDLigneEntree
            dbAccess.executeRequeteAction(sql2)
        End If

        If m_idExc_LgnCmdFour > 0 And Selection = True Then
            Dim sql2 As String = "delete from resestock where idexc_lgncmdfour = " & m_idExc_LgnCmdFour & " and idlgne = " & IDLigneEntree
            dbAccess.executeRequeteAction(sql2)
        End If

        ' Called after all rows exist, under the same user.
        EnregistreCertifications(IDUser)

        ' Stock reservation is consumed only for a selected line without a flagged discrepancy,
        ' using the base quantity computed above.
        If Selection AndAlso Not flagDiscrepancy Then
            MiseAJourQteStock(delta, IDTypeSortie, flagResa)
        End If

    End Sub

    ''' <summary>
    ''' Rewrites an existing outgoing line. Unlike save, it checks stock against the quantity freed
    ''' by the old row, and it consumes reservations only on the first transition into the shipped
    ''' state. The inspection list is saved after the stock step.
    ''' </summary>
    Public Sub modify(ByVal IDUser As Integer, ByVal IDTypeSortie As Integer, ByVal flagResa As Boolean)
        Dim sql As Text.StringBuilder

        m_FlagHasBeenModified = False

        Dim DejaSortie As Boolean
        Dim delta As Decimal

        If QteExpediee <> 0 Then
            Tool.setAccesBD(dbAccess)
            delta = Tool.ConvertQteUOMRef(QteExpediee, Me.IDPN, Me.IDUOMExpedition)
        End If

        ' DejaSortie is true when the stored row was already selected and not flagged, meaning its
        ' reservation was consumed by an earlier save or modify.
        Dim ds As DataSet = dbAccess.executeRequeteSelect("SELECT SELECTION, QTEUOMBASE, DISCREPANCY FROM LGNS WHERE IDLGNS = " & Me.IDLigne)
        DejaSortie = Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item("SELECTION"), False) AndAlso Not Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item("DISCREPANCY"), False)

        Dim flagDiscrepancy As Boolean
        Dim flagerreur As Boolean

        '' on prepare les données inspection Discrepancy ''

        If Not InspectionList Is Nothing AndAlso Not InspectionList.Inspections Is Nothing Then

            ' With inspections loaded, the flag is recomputed by the same rule as in save, except
            ' that the presence of a discrepancy is judged by IDOperateurDiscrepancy rather than
            ' IDDiscrepancy.
            If InspectionList.Discrepancy.IDOperateurDiscrepancy <> 0 AndAlso (InspectionList.Discrepancy.Correction.IDOperateurCorrection = 0 OrElse (InspectionList.Discrepancy.Correction.IDOperateurCorrection <> 0 AndAlso InspectionList.Discrepancy.Correction.EntreeEnStock)) Then

                flagDiscrepancy = True
            Else
                flagDiscrepancy = False

            End If

        Else

            ' Without loaded inspections, the flag stored on the row is kept unchanged.
            flagDiscrepancy = Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item("DISCREPANCY"), False)

        End If

        ' flagerreur is true when the line is unselected or flagged, and either condition blocks
        ' stock consumption.
        flagerreur = Not Selection OrElse flagDiscrepancy

        ' The two-argument overload adds back what this row already took before the comparison.
        Dim qteDispo As Decimal = getQteUomBaseStock(IDLigneEntree, IDLigne)

        If qteDispo < delta Then
            Throw New Exception(vbCrLf & "Bug CLigneDelivery.modify : somme des quantitées sorties (LGNS) > quantité reçues(LGNE). " & vbCrLf & "Informations: " & vbCrLf & "idlgne = " & Me.IDLigneEntree & vbCrLf & "qteUomBase(à sortir) = " & delta & vbCrLf & "qteDispo = " & qteDispo & vbCrLf)
        End If

        ' Consumption runs only when the line newly qualifies. For example, a row stored as
        ' selected and unflagged is not consumed again when it is modified.
        If Not flagerreur AndAlso Not DejaSortie Then

            MiseAJourQteStock(delta, IDTypeSortie, flagResa)

        End If

        EnregistreInspectionList(IDUser)

        ' Both ids stay 0 when there is no inspection list, and they are written as 0 rather than
        ' null.
        Dim IDInspectionList As Integer

        Dim IDDiscrepancy As Integer

        If Not InspectionList Is Nothing Then
            IDInspectionList = InspectionList.IDInspectionList
            IDDiscrepancy = InspectionList.Discrepancy.IDDiscrepancy
        End If

        sql = New Text.StringBuilder

        ' Every column is overwritten from the current fields. IDTYPES, ES and LGNEXPCLIENT are
        ' left unchanged.
        sql.Append("UPDATE LGNS SET SELECTION = ").Append(Convert.ToSingle(Me.Selection)).Append(", ")
        sql.Append("IDUOM = ").Append(Me.IDUOMExpedition).Append(", ")
        sql.Append("IDREF = ").Append(Me.IDPN).Append(", ")
        sql.Append("QTE = ").Append(Me.QteExpediee).Append(", ")
        sql.Append("QTEUOMBASE = ").Append(delta).Append(", ")
        sql.Append("RANG = ").Append(Me.Rang).Append(", ")
        sql.Append("RANGPARENT = ").Append(Me.RangParent).Append(", ")
        sql.Append("IDINSPECTIONLIST = ").Append(IDInspectionList).Append(", ")
        sql.Append("IDDISCREPANCY = ").Append(IDDiscrepancy).Append(", ")
        sql.Append("DISCREPANCY = ").Append(Convert.ToSingle(flagDiscrepancy)).Append(", ")
        sql.Append("[USER] = ").Append(IDUser).Append(", ")
        sql.Append("DATE = """).Append(Date.Now).Append(""" ")
        sql.Append("WHERE LGNS.IDLGNS = ").Append(Me.IDLigne)

        dbAccess.executeRequeteAction(sql.ToString)

        ' These deletions run on every modify of a selected line, including one that was already
        ' shipped.
        If m_idRep_LgnCmdFour > 0 And Selection = True Then
            Dim sql3 As String = "delete from resestock where idrep_lgncmdfour = " & m_idRep_LgnCmdFour & " and idlgne = " & IDLigneEntree
            dbAccess.executeRequeteAction(sql3)
        End If

        If m_idRep_LgnCmdClient > 0 And Selection = True Then
            Dim sql3 As String = "delete from resestock where idrep_lgncmdclient = " & m_idRep_LgnCmdClient & " and idlgne = " & IDLigneEntree
            dbAccess.executeRequeteAction(sql3)
        End If

        If m_idExc_LgnCmdClient > 0 And Selection = True Then
            Dim sql3 As String = "delete from resestock where idexc_lgncmdclient = " & m_idExc_LgnCmdClient & " and idlgne = " & IDLigneEntree
            dbAccess.executeRequeteAction(sql3)
        End If

        If m_idExc_LgnCmdFour > 0 And Selection = True Then
            Dim sql3 As String = "delete from resestock where idexc_lgncmdfour = " & m_idExc_LgnCmdFour & " and idlgne = " & IDLigneEntree
            dbAccess.executeRequeteAction(sql3)
        End If

        EnregistreCertifications(IDUser)
    End Sub

    Private Sub EnregistreInspectionList(ByVal IDUser As Integer)
        Tool.setAccesBD(dbAccess)

        If Not InspectionList Is Nothing Then
            If InspectionList.IDInspectionList = 0 Then
                InspectionList.IDInspectionList = Tool.getFirstID("RESULTATINSPECTIONS", "IDINSPECTIONLIST")
                InspectionList.setAccesBD(dbAccess)
                InspectionList.save(IDUser, "F")
            Else
                InspectionList.setAccesBD(dbAccess)
                InspectionList.modify(IDUser, "F")
            End If
        End If
    End Sub

    Protected Sub EnregistreCertifications(ByVal IDUser As Integer)
    End Sub

    ''' <summary>
    ''' Removes the outgoing line. When flagResa is set and the line counted as shipped, its base
    ''' quantity is first added back to the RESESTOCK row for (order line, incoming line), or that
    ''' row is created. Dependent rows are deleted before LGNS.
    ''' </summary>
    Public Sub del(ByVal flagResa As Boolean)
        If flagResa = True Then
            Dim DejaSortie As Boolean
            Dim ds As DataSet = dbAccess.executeRequeteSelect("SELECT LGNS.DISCREPANCY, LGNS.QTEUOMBASE FROM LGNS WHERE IDLGNS = " & Me.IDLigne)
            ' Formatted with the invariant culture so the SQL always uses a dot as the decimal
            ' separator. For example, 2,5 under a French culture is written as 2.5.
            Dim QteBase As String = CDec(Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item("QTEUOMBASE"), 0)).ToString(System.Globalization.CultureInfo.InvariantCulture)
            ' Uses the in-memory Selection but the stored DISCREPANCY, whereas modify reads both
            ' from the row.
            DejaSortie = Me.Selection = True AndAlso Not Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item("DISCREPANCY"), False)

            Dim idtypesortie As String
            ' The type is read as text, and Select Case compares it with 1 and 2. Any other type
            ' restores nothing.
            idtypesortie = CStr(dbAccess.executeRequeteSelectUnique("SELECT IDTYPES FROM LGNS WHERE LGNS.IDLGNS = " & Me.IDLigne))

            Select Case idtypesortie

                Case 1
                    If DejaSortie Then

                        If dbAccess.executeRequeteSelectUnique("SELECT 1 FROM RESESTOCK WHERE IDLGNE = " & Me.IDLigneEntree & " AND IDLGNCMDCLIENT = " & Me.IDLigneCmdClient) <> 1 Then
                            ' When no reservation row exists for this order line and incoming
                            ' line, one is created with RANG 1. Otherwise the line's QTEUOMBASE is added to
                            ' the existing row.
                            dbAccess.executeRequeteAction("INSERT INTO RESESTOCK(IDLGNCMDCLIENT, IDLGNE, QTEUOMBASE, RANG) VALUES(" & Me.IDLigneCmdClient & ", " & Me.IDLigneEntree & ", " & QteBase & ", 1)")
                        Else
                            dbAccess.executeRequeteAction("UPDATE RESESTOCK SET QTEUOMBASE = QTEUOMBASE + " & QteBase & " WHERE IDLGNCMDCLIENT = " & Me.IDLigneCmdClient & " AND IDLGNE = " & Me.IDLigneEntree)
                        End If
                    End If
                ' Same restoration as case 1.
                Case 2
                    If DejaSortie Then

                        If dbAccess.executeRequeteSelectUnique("SELECT 1 FROM RESESTOCK WHERE IDLGNE = " & Me.IDLigneEntree & " AND IDLGNCMDCLIENT = " & Me.IDLigneCmdClient) <> 1 Then
                            dbAccess.executeRequeteAction("INSERT INTO RESESTOCK(IDLGNCMDCLIENT, IDLGNE, QTEUOMBASE, RANG) VALUES(" & Me.IDLigneCmdClient & ", " & Me.IDLigneEntree & ", " & QteBase & ", 1)")
                        Else
                            dbAccess.executeRequeteAction("UPDATE RESESTOCK SET QTEUOMBASE = QTEUOMBASE + " & QteBase & " WHERE IDLGNCMDCLIENT = " & Me.IDLigneCmdClient & " AND IDLGNE = " & Me.IDLigneEntree)
                        End If
                    End If
            End Select

        End If

        ' Both subqueries read LGNS, so they must run while the LGNS row still exists.
        dbAccess.executeRequeteAction("DELETE FROM RESULTATINSPECTIONS WHERE IDINSPECTIONLIST = (SELECT IDINSPECTIONLIST FROM LGNS WHERE IDLGNS = " & Me.IDLigne & ")")
        dbAccess.executeRequeteAction("DELETE FROM DISCREPANCY WHERE IDDISCREPANCY = (SELECT IDDISCREPANCY FROM LGNS WHERE IDLGNS = " & Me.IDLigne & ")")

        Dim ds2 As DataSet
        Dim iddel As Integer
        ' Incoming lines created automatically from this outgoing line (IDLGNSAUTO) are deleted
        ' through CLigneReceipt.del on the same accessor.
        ds2 = dbAccess.executeRequeteSelect("SELECT IDLGNE FROM LGNE WHERE IDLGNSAUTO=" & IDLigne)
        If ds2.Tables.Count = 1 Then
            Dim i As Integer
            For i = 0 To ds2.Tables(0).Rows.Count - 1
                iddel = CInt(ds2.Tables(0).Rows(i).Item(0))
                CLigneReceipt.del(iddel, dbAccess)
            Next
        End If
        ' Link rows are removed before LGNS itself, which goes last.
        dbAccess.executeRequeteAction("DELETE FROM ES WHERE IDLGNS = " & Me.IDLigne)
        dbAccess.executeRequeteAction("DELETE FROM LGNEXPCLIENT WHERE IDLGNS = " & Me.IDLigne)
        dbAccess.executeRequeteAction("DELETE FROM LGNS WHERE IDLGNS = " & Me.IDLigne)
    End Sub

    ''' <summary>
    ''' Replaces the accessor used by this line and handed to its helpers. Call it before save,
    ''' modify or del to run them on the caller's connection.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As AMS_DBTools.CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    ''' <summary>
    ''' Consumes the RESESTOCK reservation for (order line, incoming line). If more is reserved than
    ''' shipped, the shipped base quantity is subtracted. Otherwise, the row is deleted. For
    ''' example, reserved 10 and shipped 4 leaves 6, while reserved 3 and shipped 4 deletes the row.
    ''' Types 1, 2 and 19 behave identically, and other types or a False flagResa change nothing.
    ''' </summary>
    Private Sub MiseAJourQteStock(ByVal QteExpedieeUOMBase As Decimal, ByVal IDTypeSortie As Integer, ByVal flagResa As Boolean)

        If flagResa = False Then
            Exit Sub
        End If

        Dim QteResa As Decimal
        ' This local Selection DataSet hides the Selection field inside this method.
        Dim Selection As DataSet

        Select Case IDTypeSortie

            Case 1
                Selection = dbAccess.executeRequeteSelect("SELECT RESESTOCK.QTEUOMBASE, LGNE.DISCREPANCY " & _
                                                          "FROM RESESTOCK INNER JOIN LGNE ON RESESTOCK.IDLGNE = LGNE.IDLGNE " & _
                                                          "WHERE RESESTOCK.IDLGNCMDCLIENT = " & Me.IDLigneCmdClient & " AND RESESTOCK.IDLGNE = " & Me.IDLigneEntree)

                ' When no reservation exists, nothing is consumed.
                If Selection.Tables(0).Rows.Count > 0 Then
                    QteResa = Converter.ConvertDBNull(Selection.Tables(0).Rows(0).Item("QTEUOMBASE"), 0)

                    ' When the reserved and shipped quantities are equal, this branch is skipped
                    ' and the row is deleted.
                    If QteResa > QteExpedieeUOMBase Then
                        QteResa = QteExpedieeUOMBase ' CHANGEMENT IMPORTANT
                        dbAccess.executeRequeteAction("UPDATE RESESTOCK SET QTEUOMBASE = QTEUOMBASE - " & QteExpedieeUOMBase & " WHERE RESESTOCK.IDLGNCMDCLIENT = " & Me.IDLigneCmdClient & " AND RESESTOCK.IDLGNE = " & Me.IDLigneEntree)
                    Else
                        dbAccess.executeRequeteAction("DELETE FROM RESESTOCK WHERE IDLGNCMDCLIENT = " & Me.IDLigneCmdClient & " AND IDLGNE = " & Me.IDLigneEntree)
                    End If
                End If
            Case 2

                Selection = dbAccess.executeRequeteSelect("SELECT RESESTOCK.QTEUOMBASE, LGNE.DISCREPANCY " & _
                                                          "FROM RESESTOCK INNER JOIN LGNE ON RESESTOCK.IDLGNE = LGNE.IDLGNE " & _
                                                          "WHERE RESESTOCK.IDLGNCMDCLIENT = " & Me.IDLigneCmdClient & " AND RESESTOCK.IDLGNE = " & Me.IDLigneEntree)

                If Selection.Tables(0).Rows.Count > 0 Then
                    QteResa = Converter.ConvertDBNull(Selection.Tables(0).Rows(0).Item("QTEUOMBASE"), 0)

                    If QteResa > QteExpedieeUOMBase Then
                        QteResa = QteExpedieeUOMBase ' CHANGEMENT IMPORTANT
                        dbAccess.executeRequeteAction("UPDATE RESESTOCK SET QTEUOMBASE = QTEUOMBASE - " & QteExpedieeUOMBase & " WHERE IDLGNCMDCLIENT = " & Me.IDLigneCmdClient & " AND IDLGNE = " & Me.IDLigneEntree)
                    Else
                        dbAccess.executeRequeteAction("DELETE FROM RESESTOCK WHERE IDLGNCMDCLIENT = " & Me.IDLigneCmdClient & " AND IDLGNE = " & Me.IDLigneEntree)
                    End If
                End If
            Case 19

                Selection = dbAccess.executeRequeteSelect("SELECT RESESTOCK.QTEUOMBASE, LGNE.DISCREPANCY " & _
                                                          "FROM RESESTOCK INNER JOIN LGNE ON RESESTOCK.IDLGNE = LGNE.IDLGNE " & _
                                                          "WHERE RESESTOCK.IDLGNCMDCLIENT = " & Me.IDLigneCmdClient & " AND RESESTOCK.IDLGNE = " & Me.IDLigneEntree)

                If Selection.Tables(0).Rows.Count > 0 Then
                    QteResa = Converter.ConvertDBNull(Selection.Tables(0).Rows(0).Item("QTEUOMBASE"), 0)

                    If QteResa > QteExpedieeUOMBase Then
                        QteResa = QteExpedieeUOMBase ' CHANGEMENT IMPORTANT
                        dbAccess.executeRequeteAction("UPDATE RESESTOCK SET QTEUOMBASE = QTEUOMBASE - " & QteExpedieeUOMBase & " WHERE IDLGNCMDCLIENT = " & Me.IDLigneCmdClient & " AND IDLGNE = " & Me.IDLigneEntree)
                    Else
                        dbAccess.executeRequeteAction("DELETE FROM RESESTOCK WHERE IDLGNCMDCLIENT = " & Me.IDLigneCmdClient & " AND IDLGNE = " & Me.IDLigneEntree)
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Prepares this object as a candidate outgoing line from incoming line IDLigneEntree. It sets
    ''' QteExpediee and QteMax to the available base quantity from LGNEDISPO, leaves Selection
    ''' False, and loads units, the line's own characteristic values and the certification. Rows(0)
    ''' throws when the incoming line does not exist.
    ''' </summary>
    Public Sub getInfosPNStock()
        Dim Liste As DataSet
        Dim Sql As String

        Sql = "SELECT LGNE.IDREF, LGNE.IDUOM, COND.LIBELLE AS COND, REF.SERIALISE, REF.UNITCANBECOMBINED, REF.PN, REF.IDUOMBASE, DESCRIPTION.LIBELLE AS DESCRIPTION, LGNE.SN, LGNE.BN, LGNE.INTERNALNUMBER, LGNE.DATEFAB, LGNE.DATESORTIE, LGNE.DATEPEREMPTION, LGNE.PRIX, DEVISE.LIBELLE AS DEVISE, lgnedispo.qtedispouombase, TIERS.CODE + ' - ' + TIERS.NOM AS DEPOT, LOCALISATION.LIBELLE AS LOCALISATION FROM LGNE left" & _
        " join lgnedispo on lgnedispo.idlgne = lgne.idlgne LEFT JOIN COND ON LGNE.IDCOND = COND.IDCOND LEFT JOIN REF ON LGNE.IDREF = REF.IDREF LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION LEFT JOIN DEVISE ON LGNE.IDDEVISE = DEVISE.IDDEVISE LEFT JOIN TIERS ON LGNE.IDDEPOT = TIERS.IDTIERS LEFT JOIN LOCALISATION ON LGNE.IDLOCALISATION = LOCALISATION.IDLOCALISATION WHERE lgne.IDLGNE = " & IDLigneEntree

        Liste = dbAccess.executeRequeteSelect(Sql)

        ' IDLigne holds the incoming id while loading and is cleared to 0 at the end.
        Me.IDLigne = Me.IDLigneEntree
        Me.IDPN = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("IDREF"), 0)
        Me.IDUOMExpedition = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("IDUOM"), 0)
        Me.ConditionExpediee = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("COND"), "")
        Me.Selection = False
        Me.Serialise = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("SERIALISE"), False)
        Me.PN = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("PN"), "")
        Me.Description = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("DESCRIPTION"), "")
        Me.SN = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("SN"), "")
        Me.BN = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("BN"), "")
        Me.INTERNALNUMBER = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("INTERNALNUMBER"), "")
        Me.DateFab = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("DATEFAB"), Nothing)
        Me.DateSortie = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("DATESORTIE"), Nothing)
        Me.DatePeremption = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("DATEPEREMPTION"), Nothing)
        Me.PrixUnitaire = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("PRIX"), 0)
        Me.Devise = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("DEVISE"), "")
        Me.QteExpediee = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("QTEdispouombase"), 0)
        ' The full available quantity becomes the upper bound for later edits of QteExpediee.
        Me.QteMax = Me.QteExpediee
        Me.Depot = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("DEPOT"), "")
        Me.Localisation = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("LOCALISATION"), "")
        Me.UnitCanBeCombined = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("UNITCANBECOMBINED"), 0)
        Me.IDUOMBase = Converter.ConvertDBNull(Liste.Tables(0).Rows(0).Item("IDUOMBASE"), "")

        getUOM()
        getCaracteristiques(True)
        getCertifications(False)
        Me.IDLigne = 0
    End Sub

    ''' <summary>
    ''' Returns LGNS.IDLGNE for this outgoing line and throws when the value is 0 or negative. The
    ''' exception message includes the query.
    ''' </summary>
    Public Function GetIDLgnEFromLgnSortie() As Integer
        Dim res As Integer
        Dim requete As String
        requete = "SELECT IDLGNE FROM LGNS WHERE IDLGNS=" & Me.IDLigne
        res = dbAccess.executeRequeteSelectUnique(requete)
        If res <= 0 Then
            Throw New Exception(vbCr & "++++++++++++++++++++" & vbCr & _
                                "Error in GetIDLgnEFromLgnSortie :" & vbCr & _
                                "REQUEST=" & requete & vbCr & _
                                "ERROR=idlgne is not correct" & vbCr & _
                                           "++++++++++++++++++++")
        End If
        Return res
    End Function
End Class
