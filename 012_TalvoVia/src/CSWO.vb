' Represents a work order on a kit: it loads the header, component lines, kit details, work-order
' details and kit structure from the database, and saves a new work order. getExistingWO sets idWO
' and then runs load, which calls getInfosGenerales first because that call fills idRefKit, which
' getInfosStruct reads last. saveNew obtains a new idWO, inserts the wo row and then saves one kit
' line for idRefKit at idSite. Every query goes through the shared dbAccess field, which callers
' replace with setAccesBD; it is passed on to the lines, InfosKit and InfosWo.
Imports System.Text
<Serializable()> _
Public Class CSWO
    Public flagCreation As Boolean
    Public flagModified As Boolean
    Public idWO As Integer
    Public idSite As Integer
    Public site As String
    Public NumDoc As New CNumDoc
    Public idRefKit As Integer
    Public KitPN As String
    Public lignes() As CLigneRequisition
    Public InfosWo As New CInfosWO
    Public InfosKit As New CInfosKit
    Public InfosStruct As New CInfosStructureKit
    <NonSerialized()> _
    Private dbAccess As New AMS_DBTools.CDBAccess
    Private converter As New CConvert
    Private tool As New CTools
    ''' <summary>
    ''' Replaced by a new builder before each query it assembles, so text from an earlier query
    ''' never leaks into the next one.
    ''' </summary>
    Private stringBuilder As New StringBuilder


    ''' <summary>
    ''' Every call creates a new work order: it goes straight to saveNew, which always returns True,
    ''' and flagCreation and flagModified are not consulted.
    ''' </summary>
    Public Function save(ByVal idUser As Integer)
        Return saveNew(idUser)
    End Function

    ' ----------------------------------------------------------------------------
    ' METHODE updateLigneKit
    ' ----------------------------------------------------------------------------
    Private Sub updateLigneKit(ByRef dbAccess As AMS_DBTools.CDBAccess)

        Dim ligneKit As CLigneRequisition
        ligneKit = New CLigneRequisition
        If ligneKit Is Nothing Then ligneKit = New CLigneRequisition
        ligneKit.Condition = Me.InfosKit.cond
        ligneKit.IDDeviseAchat = Me.InfosKit.idDevise
        ligneKit.IDDeviseVente = Me.InfosKit.idDevise
        ligneKit.IDPN = Me.idRefKit
        ligneKit.Kit = True
        ligneKit.m_ExchangeRateDate = Date.Now
        ligneKit.Origine = Me.site
        ligneKit.PN = Me.KitPN
        ligneKit.PrixUnitaireAchat = Me.InfosKit.unitPrice
        ligneKit.Qte = Me.InfosKit.qteKit
        ligneKit.Rang = 1
        ligneKit.RangKitParent = 1
        ligneKit.RangParent = 1
        ligneKit.setAccesBD(dbAccess)

    End Sub

    ''' <summary>
    ''' Builds the kit line from the InfosKit condition, currency, sales unit and quantity, with
    ''' idRefKit as the part and idSite as the origin. It then saves the line through the shared
    ''' dbAccess, so that field must hold the connection that saveNew used for the wo insert.
    ''' </summary>
    Private Sub saveLigneKit(ByVal idUser As Integer)
        Dim ligneKit As CLigneRequisition
        ligneKit = New CLigneRequisition
        ligneKit.IDCond = Me.InfosKit.idCond
        ligneKit.IDDeviseVente = Me.InfosKit.idDevise
        ligneKit.IDUOMVente = Me.InfosKit.idUom
        ligneKit.Kit = True
        ligneKit.Qte = Me.InfosKit.qteKit
        ligneKit.IDPN = Me.idRefKit
        ligneKit.IDTiersOrigine = Me.idSite
        ligneKit.m_ExchangeRateDate = Date.Now

        ligneKit.setAccesBD(dbAccess)
        ligneKit.save(0, Me.idSite, idUser)

    End Sub

    Private Function getInfosLignes()
        Dim dtsLignes As New DataSet
        stringBuilder = New StringBuilder()
        ' Only lines of this work order with kit = 0 are read.
        stringBuilder.Append("SELECT VLGNCMDCLIENTWO.IDLGNCMDCLIENT, VLGNCMDCLIENTWO.IDREF, VLGNCMDCLIENTWO.IDREFPARENT, VLGNCMDCLIENTWO.IDKITPARENT, VLGNCMDCLIENTWO.IDLGNE, " & _
                                      "VLGNCMDCLIENTWO.IDCOND, VLGNCMDCLIENTWO.IDUOMV, VLGNCMDCLIENTWO.IDUOMA, VLGNCMDCLIENTWO.IDDEVISEA, VLGNCMDCLIENTWO.IDDEVISEV, " & _
                                      "VLGNCMDCLIENTWO.IDTIERSORIGINE, VLGNCMDCLIENTWO.IDINCOTERM, VLGNCMDCLIENTWO.SELECTION, VLGNCMDCLIENTWO.RANG, VLGNCMDCLIENTWO.KIT, " & _
                                      "VLGNCMDCLIENTWO.QTE, VLGNCMDCLIENTWO.PRIXUNITA, VLGNCMDCLIENTWO.DELAISA, VLGNCMDCLIENTWO.DELAIS, VLGNCMDCLIENTWO.MOVA, VLGNCMDCLIENTWO.MLVA, " & _
                                      "VLGNCMDCLIENTWO.MOQA, VLGNCMDCLIENTWO.MOQ, VLGNCMDCLIENTWO.PRIXUNITV, VLGNCMDCLIENTWO.PRIXREMISE, VLGNCMDCLIENTWO.BORNEMIN, VLGNCMDCLIENTWO.BORNEMAX, " & _
                                    "VLGNCMDCLIENTWO.AGENT, VLGNCMDCLIENTWO.DROPSHIPMENT, VLGNCMDCLIENTWO.IDLGNORIGINE, VLGNCMDCLIENTWO.EXCHANGERATEDATE, VLGNCMDCLIENTWO.LIBELLECOND, VLGNCMDCLIENTWO.LIBELLEORIGINE, " & _
                                    "VLGNCMDCLIENTWO.LIBELLEPN FROM VLGNCMDCLIENTWO WHERE VLGNCMDCLIENTWO.IDWO = " & CStr(Me.idWO) & " and kit = 0 ORDER BY KIT DESC")

        dtsLignes = dbAccess.executeRequeteSelect(stringBuilder.ToString, -1)

        ' With no rows, lignes is left empty.
        Me.lignes = Nothing
        If dtsLignes.Tables(0).Rows.Count > 0 Then
            ReDim Me.lignes(dtsLignes.Tables(0).Rows.Count - 1)
            For i As Integer = 0 To dtsLignes.Tables(0).Rows.Count - 1

                Me.lignes(i) = New CLigneRequisition
                ' Nullable columns go through converter.ConvertDBNull with 0 or False as the
                ' fallback argument. IDREFPARENT and IDKITPARENT feed RangParent and
                ' RangKitParent.
                Me.lignes(i).m_ID = CInt(converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("IDLGNCMDCLIENT"), 0))
                Me.lignes(i).IDPN = CInt(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("IDREF"), 0))
                Me.lignes(i).Rang = CInt(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("RANG"), 0))
                Me.lignes(i).RangParent = CInt(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("IDREFPARENT"), 0))
                Me.lignes(i).RangKitParent = CInt(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("IDKITPARENT"), 0))
                Me.lignes(i).IDLigneEntreeForcee = CInt(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("IDLGNE"), 0))
                Me.lignes(i).IDCond = CInt(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("IDCOND"), 0))
                Me.lignes(i).IDUOMVente = CInt(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("IDUOMV"), 0))
                Me.lignes(i).IDUOMAchat = CInt(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("IDUOMA"), 0))
                Me.lignes(i).IDDeviseAchat = CInt(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("IDDEVISEA"), 0))
                Me.lignes(i).IDDeviseVente = CInt(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("IDDEVISEV"), 0))
                Me.lignes(i).IDTiersOrigine = CInt(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("IDTIERSORIGINE"), 0))
                Me.lignes(i).IDIncoterm = CInt(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("IDINCOTERM"), 0))
                Me.lignes(i).Selection = CBool(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("SELECTION"), False))
                Me.lignes(i).Kit = CBool(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("KIT"), False))
                Me.lignes(i).Qte = CDec(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("QTE"), 0))
                Me.lignes(i).PrixUnitaireAchat = CDec(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("PRIXUNITA"), 0))
                Me.lignes(i).PrixUnitaireVente = CDec(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("PRIXUNITV"), 0))
                Me.lignes(i).PrixUnitaireRemise = CDec(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("PRIXREMISE"), 0))
                Me.lignes(i).DelaisAchat = CInt(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("DELAISA"), 0))
                Me.lignes(i).DelaisVente = CInt(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("DELAIS"), 0))
                Me.lignes(i).MOVAchat = CDec(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("MOVA"), 0))
                Me.lignes(i).MLVAchat = CDec(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("MLVA"), 0))
                Me.lignes(i).MOQAchat = CDec(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("MOQA"), 0))
                Me.lignes(i).MOQVente = CDec(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("MOQ"), 0))
                Me.lignes(i).MinQte = CDec(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("BORNEMIN"), 0))
                Me.lignes(i).MaxQte = CDec(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("BORNEMAX"), 0))
                Me.lignes(i).CommAgent = CDec(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("AGENT"), 0))
                Me.lignes(i).DropShipment = CBool(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("DROPSHIPMENT"), False))
                Me.lignes(i).IDLigneReqOrigine = CInt(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("IDLGNORIGINE"), 0))
                ' EXCHANGERATEDATE and LIBELLEPN are converted without DBNull handling, so a null
                ' in either column raises an exception and stops the load.
                Me.lignes(i).m_ExchangeRateDate = CDate(dtsLignes.Tables(0).Rows(i).Item("EXCHANGERATEDATE"))
                Me.lignes(i).PN = CStr(dtsLignes.Tables(0).Rows(i).Item("LIBELLEPN"))
                Me.lignes(i).Condition = CStr(converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("libelleCond"), Nothing))
                Me.lignes(i).Origine = CStr(converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("libelleOrigine"), Nothing))
                ' Each line receives the connection before the five detail loads that follow.
                Me.lignes(i).setAccesBD(Me.dbAccess)
                Me.lignes(i).getCommentaires()
                Me.lignes(i).getUOM()
                Me.lignes(i).getCaracteristiques(True)
                Me.lignes(i).getCertifications()
                Me.lignes(i).getFrais()
            Next

        End If

    End Function

    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        tool.setAccesBD(dbAccess)
        ' Returns every row of the vwo view as one DataSet.
        Return dbAccess.executeRequeteSelect("select * from vwo", -1)
    End Function

    Private Function saveNew(ByVal idUser As Integer) As Boolean
        Dim req As String
        tool.setAccesBD(dbAccess)
        ' The new work order's id comes from tool.getFirstID on table WO, column IDWO, and is kept
        ' in idWO for the insert and for later loads.
        idWO = tool.getFirstID("WO", "IDWO")

        req = "insert into wo (idWO, idSite, idKit, idNumDoc, [user], [date]) Values ( " & _
        CStr(Me.idWO) & " , " & CStr(Me.idSite) & " , " & CStr(Me.idRefKit) & ", " & CStr(Me.NumDoc.idNumDoc) & ", " & CStr(idUser) & ", '" & Date.Now.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' )"
        dbAccess.executeRequeteAction(req, -1)
        ' The kit line is saved only after the wo row has been inserted.
        Me.saveLigneKit(idUser)
        Return True
    End Function

    Public Sub getInfosGenerales()
        Dim req As String
        Dim dts As DataSet
        ' Header data comes from the first vwo row for idWO. With no row, NumDoc is a fresh
        ' CNumDoc and idSite, idRefKit and KitPN keep their previous values.
        req = "SELECT LIBELLENUMDOC, IDNUMDOC, IDSITE,IDKIT, LIBELLEKIT FROM VWO WHERE IDWO = " & CStr(Me.idWO) & ""
        dts = dbAccess.executeRequeteSelect(req, -1)

        Dim row As DataRow
        Me.NumDoc = New CNumDoc
        If dts.Tables(0).Rows.Count > 0 Then
            row = dts.Tables(0).Rows(0)
            With row
                Me.NumDoc.Libelle = CStr(converter.ConvertDBNull(.Item("LIBELLENUMDOC"), Nothing))
                Me.NumDoc.idNumDoc = CInt(converter.ConvertDBNull(.Item("IDNUMDOC"), Nothing))

                Me.idSite = CInt(converter.ConvertDBNull(.Item("IDSITE"), Nothing))
                Me.idRefKit = CInt(Me.converter.ConvertDBNull(.Item("IDKIT"), Nothing))
                Me.KitPN = CStr(Me.converter.ConvertDBNull(.Item("LIBELLEKIT"), Nothing))
            End With
        End If

    End Sub

    Public Sub getInfosKit()
        ' InfosKit and InfosWo are created on demand and then loaded by idWO through the shared
        ' connection.
        If Me.InfosKit Is Nothing Then Me.InfosKit = New CInfosKit
        Me.InfosKit.load(Me.idWO, Me.dbAccess)
    End Sub

    Public Sub load()
        ' Order matters: getInfosGenerales sets idRefKit, which getInfosStruct reads last. The
        ' other loads use idWO, which must already be set, as getExistingWO does.
        Me.getInfosGenerales()
        Me.getInfosLignes()
        Me.getInfosKit()
        Me.getInfosWO()
        Me.getInfosStruct()
    End Sub

    Public Sub setAccesBD(ByVal dbAccess As AMS_DBTools.CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    Private Sub getInfosStruct()
        ' Loads the structure of the kit recorded on the work order; InfosStruct is created here
        ' only if it is Nothing.
        If Me.InfosStruct Is Nothing Then Me.InfosStruct = New CInfosStructureKit(Me.idRefKit)
        Me.InfosStruct.getInfos(Me.idRefKit)
    End Sub

    Private Sub getInfosWO()
        If Me.InfosWo Is Nothing Then Me.InfosWo = New CInfosWO
        Me.InfosWo.load(Me.idWO, Me.dbAccess)
    End Sub

    Public Function getExistingWO(ByVal idWO As Integer) As CSWO
        ' Reuses this instance: the loads overwrite its fields, and the same object is returned.
        Me.idWO = idWO
        Me.load()
        Return Me

    End Function

    Private Function DejaPresent() As Boolean
        stringBuilder = New StringBuilder
        stringBuilder.Append("SELECT 1 FROM WO WHERE WO.IDWO = """).Append(Me.idWO).Append("""")
        Dim count As Integer = CInt(dbAccess.executeRequeteSelectUnique(stringBuilder.ToString, -1))
        Return (count <> 0)
    End Function

    ''' <summary>
    ''' Fills lignes with only the id, part and origin of each LGNCMDCLIENT row of the work order.
    ''' With no rows, lignes keeps whatever it held before.
    ''' </summary>
    Private Function getIDLignes()
        Dim dtsLignes As New DataSet

        dtsLignes = dbAccess.executeRequeteSelect("SELECT IDLGNCMDCLIENT, IDREF, IDTIERSORIGINE FROM LGNCMDCLIENT WHERE IDWO = " & CStr(Me.idWO), -1)

        If dtsLignes.Tables(0).Rows.Count > 0 Then
            ReDim Me.lignes(dtsLignes.Tables(0).Rows.Count - 1)
            For i As Integer = 0 To dtsLignes.Tables(0).Rows.Count - 1

                Me.lignes(i) = New CLigneRequisition
                Me.lignes(i).m_ID = CInt(converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("IDLGNCMDCLIENT"), 0))
                Me.lignes(i).IDPN = CInt(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("IDREF"), 0))
                Me.lignes(i).IDTiersOrigine = CInt(Me.converter.ConvertDBNull(dtsLignes.Tables(0).Rows(i).Item("IDTIERSORIGINE"), 0))

            Next

        End If
        dtsLignes = Nothing
    End Function

    Private Sub AnnuleReservation()
        ' Reloads the lines by id first, so reservations are cancelled for the lines stored for
        ' this work order; each line receives the connection before AnnuleResa.
        Me.getIDLignes()
        If Not Me.lignes Is Nothing Then
            For i As Integer = 0 To Me.lignes.GetUpperBound(0)
                Me.lignes(i).setAccesBD(Me.dbAccess)
                Me.lignes(i).AnnuleResa()
            Next
        End If
    End Sub

End Class
