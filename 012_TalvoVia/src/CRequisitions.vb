' Extends the customer-order class with purchase requisition queries, all run through dbAccess and
' keyed on the IDCmdClient field. List and detail queries are built by Tool.CreerRequeteFiltre
' from a spread name, a user and fixed SELECT, FROM, WHERE and GROUP BY fragments. Requisition
' lines are built into the shared Lignes array, first from interchangeable part numbers or kit
' components and then from stock data. getPNComponents sets IDSite before it calls
' getInterchangePN, which reads that field, and getInfosQteStock needs Lignes to be filled first.
Imports AMS_DBTools
Imports TelteRel
Imports System.Text.RegularExpressions

Partial Public Class CRequisition
    Inherits CCmdClient

    ''' <summary>
    ''' Counts the reservation rows tied to any line of the current order, so isResa is True as soon
    ''' as one line has a reservation and False when none do.
    ''' </summary>
    Public Sub isAnyResa()
        Dim sql As String = "select count(*) as qtyresetotale from resestock where idlgncmdclient in (select idlgncmdclient from lgncmdclient where idcmdclient = " & IDCmdClient & ")"
        isResa = (dbAccess.executeRequeteSelectUnique(sql, -1) > 0)
    End Sub

    ''' <summary>
    ''' Lists only orders whose type label is 'ACH'. Because of the GROUP BY, INTERSITE is 1 when
    ''' the client has exactly three linked tier types and 0 otherwise. A client with no types
    ''' yields a count of 0 through the LEFT JOIN. Tool needs the connection before it builds the
    ''' query.
    ''' </summary>
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Tool.setAccesBD(dbAccess)

        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, _
                    "CMDCLIENT.IDCMDCLIENT, CASE WHEN COUNT(TIERSTYPETIERS.IDTYPETIERS) = 3 THEN 1 ELSE 0 END AS INTERSITE", _
                    "FROM CMDCLIENT LEFT JOIN TIERS ON CMDCLIENT.IDCLIENT = TIERS.IDTIERS " & _
                                      "LEFT JOIN TIERSTYPETIERS ON TIERSTYPETIERS.IDTIERS = TIERS.IDTIERS " & _
                                      "LEFT JOIN TYPETIERS ON TYPETIERS.IDTYPETIERS = TIERSTYPETIERS.IDTYPETIERS " & _
                                      "LEFT JOIN STATUT ON CMDCLIENT.IDSTATUT = STATUT.IDSTATUT " & _
                                      "INNER JOIN TYPECMD ON CMDCLIENT.IDTYPE = TYPECMD.IDTYPECMD " & _
                                      "INNER JOIN CRITICITE ON CMDCLIENT.IDCRITICITE = CRITICITE.IDCRITICITE " & _
                                      "LEFT JOIN BANETTE ON CMDCLIENT.IDBANETTE = BANETTE.IDBANETTE", _
                    Filtre, "WHERE TYPECMD.LIBELLE = 'ACH'", True, DisplayAll, "", "GROUP BY CMDCLIENT.IDCMDCLIENT, STATUT.LIBELLE", "", ""), -1)
    End Function

    ''' <summary>
    ''' Same 'ACH' restriction as getListe, further limited to status IDs 13, 14 and 15, without the
    ''' INTERSITE column or grouping.
    ''' </summary>
    Public Function getListeExpedition(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Tool.setAccesBD(dbAccess)

        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, _
                    "CMDCLIENT.IDCMDCLIENT", _
                    "FROM CMDCLIENT LEFT JOIN TIERS ON CMDCLIENT.IDCLIENT = TIERS.IDTIERS " & _
                                      "LEFT JOIN STATUT ON CMDCLIENT.IDSTATUT = STATUT.IDSTATUT " & _
                                      "INNER JOIN TYPECMD ON CMDCLIENT.IDTYPE = TYPECMD.IDTYPECMD " & _
                                      "INNER JOIN CRITICITE ON CMDCLIENT.IDCRITICITE = CRITICITE.IDCRITICITE " & _
                                      "LEFT JOIN BANETTE ON CMDCLIENT.IDBANETTE = BANETTE.IDBANETTE", _
                    Filtre, "WHERE CMDCLIENT.IDSTATUT IN (" & 14 & ", " & 13 & ", " & 15 & ") AND TYPECMD.LIBELLE = 'ACH'", True, DisplayAll, "", "", "", ""), -1)
    End Function

    ''' <summary>
    ''' Loads the selected supplier order lines that come from this order, either directly or
    ''' through the line their client line originates from. The result goes into Expeditions, the
    ''' same field getInfosExpeditions fills, so whichever runs last decides its content.
    ''' </summary>
    Public Sub getInfosPO(ByVal Spread As String, ByVal IDUser As Integer)
        Tool.setAccesBD(dbAccess)
        ' Each supplier order gets INTERSITE 0 if any of its client lines has an origin line,
        ' making the summed ID positive, and 1 if none has.
        Expeditions = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "CMDFOUR.IDCMDFOUR,CASE WHEN sum(isnull(LGNCMDORIGINAL.IDLGNCMDCLIENT,0))>0 THEN 0 ELSE 1 END AS INTERSITE", _
                                                                            "FROM LGNCMDFOUR " & _
                                                                            "INNER JOIN LGNCMDCLIENT ON LGNCMDCLIENT.IDLGNCMDCLIENT=LGNCMDFOUR.IDLGNCMDCLIENT " & _
                                                                            "INNER join CMDFOUR on CMDFOUR.IDCMDFOUR=LGNCMDFOUR.IDCMDFOUR " & _
                                                                            "INNER JOIN CRITICITE ON CMDFOUR.IDCRITICITE = CRITICITE.IDCRITICITE " & _
                                                                            "INNER JOIN STATUT ON CMDFOUR.IDSTATUT = STATUT.IDSTATUT " & _
                                                                            "INNER JOIN TIERS ON TIERS.IDTIERS=CMDFOUR.IDFOUR " & _
                                                                            "LEFT JOIN LGNCMDCLIENT AS LGNCMDORIGINAL ON LGNCMDORIGINAL.IDLGNCMDCLIENT=LGNCMDCLIENT.IDLGNORIGINE", _
                                                                            Nothing, "WHERE LGNCMDFOUR.SELECTION = 1 AND (LGNCMDCLIENT.IDCMDCLIENT = " & IDCmdClient & " or LGNCMDORIGINAL.IDCMDCLIENT = " & IDCmdClient & ")", _
                                                                            True, False, "", "GROUP BY CMDFOUR.IDCMDFOUR,CMDFOUR.NUMDOC,CMDFOUR.DATECMD,STATUT.IDSTATUT,STATUT.LIBELLE,CRITICITE.LIBELLE,TIERS.CODE,TIERS.NOM", "", ""), -1)
    End Sub

    ''' <summary>
    ''' With FlagSiteReq the user's sites are listed except the order's own site. Otherwise that
    ''' site is added to them, and UNION keeps it only once if the user already has it.
    ''' </summary>
    Public Overrides Function getListeSites(ByVal IDUser As Integer, Optional ByVal FlagSiteReq As Boolean = True) As DataSet
        Dim sql As String
        If FlagSiteReq Then
            sql = "SELECT TIERS.IDTIERS, TIERS.NOM " & _
                  "FROM UTILISATEUR INNER JOIN UTILISATEURSITE ON UTILISATEURSITE.IDUTILISATEUR = UTILISATEUR.IDUTILISATEUR INNER JOIN TIERS ON TIERS.IDTIERS = UTILISATEURSITE.IDSITE " & _
                  "WHERE UTILISATEUR.IDUTILISATEUR = " & IDUser & " AND TIERS.IDTIERS <> (SELECT TIERS.IDTIERS FROM CMDCLIENT INNER JOIN TIERS ON TIERS.IDTIERS = CMDCLIENT.IDSITE WHERE CMDCLIENT.IDCMDCLIENT = " & IDCmdClient & " ) ORDER BY TIERS.NOM ASC"
        Else
            sql = "SELECT TIERS.IDTIERS, TIERS.NOM " & _
                   "FROM UTILISATEUR INNER JOIN UTILISATEURSITE ON UTILISATEURSITE.IDUTILISATEUR = UTILISATEUR.IDUTILISATEUR INNER JOIN TIERS ON TIERS.IDTIERS = UTILISATEURSITE.IDSITE " & _
                   "WHERE UTILISATEUR.IDUTILISATEUR = " & IDUser & " UNION " & _
                   "SELECT TIERS.IDTIERS, TIERS.NOM FROM CMDCLIENT INNER JOIN TIERS ON TIERS.IDTIERS = CMDCLIENT.IDSITE WHERE CMDCLIENT.IDCMDCLIENT = " & IDCmdClient & " ORDER BY TIERS.NOM ASC"
        End If

        Return dbAccess.executeRequeteSelect(sql, -1)
    End Function

    ''' <summary>
    ''' A NULL AUTODS flag is converted to 0, so the site then counts as not having it.
    ''' </summary>
    Public Function siteWithAUTODS(ByVal IDSITE As Integer) As Boolean
        Dim sql As String

        sql = "SELECT AUTODS FROM INFOSSITE WHERE IDTIERS = " & IDSITE

        Return CBool(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique(sql, -1), 0))
    End Function

    ''' <summary>
    ''' Loads header data before the lines, then refreshes the reservation flag and the shipping
    ''' instructions for the same IDCmdClient.
    ''' </summary>
    Public Sub getGeneralInfos(ByVal Spread As String, ByVal IDUser As Integer)
        getInfosGeneral()
        getInfosLigne(Spread, IDUser)
        isAnyResa()
        loadConsigneExp()
    End Sub

    ''' <summary>
    ''' Lighter load than getGeneralInfos: header and requisition lines only, without reservations
    ''' or shipping instructions.
    ''' </summary>
    Public Sub getReq()
        getInfosGeneral()
        getInfosLigneReq()
    End Sub

    ''' <summary>
    ''' Shipments reached through the shipping lines of this order's lines, grouped so that a
    ''' shipment covering several lines appears once.
    ''' </summary>
    Public Sub getInfosExpeditions(ByVal Spread As String, ByVal IDUser As Integer)
        Tool.setAccesBD(dbAccess)
        Expeditions = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "EXP.IDEXP", _
                                                                            "FROM LGNCMDCLIENT INNER JOIN LGNEXPCLIENT ON LGNEXPCLIENT.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT " & _
                                                                            "INNER JOIN EXP ON LGNEXPCLIENT.IDEXP = EXP.IDEXP LEFT JOIN TIERS ON EXP.IDTRANS = TIERS.IDTIERS", _
                                                                            Nothing, "WHERE LGNCMDCLIENT.IDCMDCLIENT = " & IDCmdClient, True, True, "", "GROUP BY EXP.IDEXP, EXP.NUMDOC, TIERS.CODE + ' - ' + TIERS.NOM, EXP.AWB, EXP.EX1EUR1, EXP.DATEEXP", "", ""), -1)
    End Sub

    Public Sub getInterchangePN(ByVal IDPN() As Integer, Optional ByVal idClient As Integer = 0)
        'Fonction pour charger les pn iterchangeables
        'Descriptin des paramètres :
        ' IDPN() : de type Integer contenant la liste des IDPN dont on veut récupérer la liste des PN interchangeable
        ' idClient : de type Integer optionnel contenant l'ID du client dont on veut récupérer l'incoterm par défaut
        Dim dts As DataSet = New DataSet()
        ' The helper CPN gets this object's connection so that its queries run on the same
        ' database access.
        Dim PN As CPN = New CPN()

        PN.setAccesBD(dbAccess)

        ' Uses the IDSite field, which getPNComponents sets before calling this method.
        dts = PN.getInterchangePN(IDPN, True, IDSite)

        Dim idIncotermDefault As Integer
        ' Without a positive client ID the default incoterm stays 0. A NULL incoterm is also
        ' turned into 0 by isnull.
        If idClient > 0 Then
            idIncotermDefault = dbAccess.executeRequeteSelectUnique("select isnull(idincoterm,0) as idincoterm from infosclient where idtiers = " & idClient, -1)
        End If

        ' New lines are appended after any existing Lignes, which are not cleared. Rows are
        ' expected to come grouped by IDREF1.
        If dts.Tables(0).Rows.Count > 0 Then
            Dim oldIDREF As Integer
            For i As Integer = 0 To dts.Tables(0).Rows.Count - 1
                If oldIDREF = Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("IDREF1"), 0) Then
                    ' The array grows by one slot per line, created on the first line.
                    If Lignes Is Nothing Then
                        ReDim Lignes(0)
                    Else
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                    End If

                    Lignes(Lignes.GetUpperBound(0)) = New CLigneRequisition
                    Dim idx As Integer = Lignes.GetUpperBound(0)
                    Lignes(idx).IDPN = Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("IDREF2"), 0)
                    Lignes(idx).PN = Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("PN2"), "")
                    Lignes(idx).Description = Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("DESC2"), "")
                    Lignes(idx).TypeInterchange = Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("TYPEINTERCHANGE"), "")
                    ' RangParent records the parent part ID, which links the interchangeable line
                    ' to the line it can replace.
                    Lignes(idx).RangParent = Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("IDREF1"), 0)
                    Lignes(idx).Kit = Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("KIT2"), False)
                    ' Access must be set before getUOM and getCaracteristiques, which load data
                    ' for the line's IDPN.
                    Lignes(idx).setAccesBD(dbAccess)
                    Lignes(idx).getUOM()
                    Lignes(idx).getCaracteristiques(False)
                    Lignes(idx).IDIncoterm = idIncotermDefault
                Else
                    ' Remembering IDREF1 lets the following rows of the same group be recognised
                    ' as further interchangeables.
                    oldIDREF = Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("IDREF1"), 0)
                    If Lignes Is Nothing Then
                        ReDim Lignes(0)
                    Else
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                    End If

                    Lignes(Lignes.GetUpperBound(0)) = New CLigneRequisition

                    Dim idx As Integer = Lignes.GetUpperBound(0)
                    Lignes(idx).IDPN = Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("IDREF1"), 0)
                    Lignes(idx).PN = Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("PN1"), "")
                    Lignes(idx).Description = Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("DESC1"), "")
                    Lignes(idx).Kit = Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("KIT1"), False)
                    ' Only parent lines are pre-selected, and their children are left unselected.
                    Lignes(idx).Selection = True
                    Lignes(idx).IDIncoterm = idIncotermDefault
                    Lignes(idx).setAccesBD(dbAccess)
                    Lignes(idx).getUOM()
                    Lignes(idx).getCaracteristiques(False)

                    ' IDREF2 of 0 means the part has no interchangeable, so only the parent line
                    ' is added.
                    If Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("IDREF2"), 0) <> 0 Then
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                        Lignes(Lignes.GetUpperBound(0)) = New CLigneRequisition
                        idx = Lignes.GetUpperBound(0)


                        Lignes(idx).IDPN = Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("IDREF2"), 0)
                        Lignes(idx).PN = Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("PN2"), "")
                        Lignes(idx).Description = Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("DESC2"), "")
                        Lignes(idx).TypeInterchange = Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("TYPEINTERCHANGE"), "")
                        Lignes(idx).RangParent = Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("IDREF1"), 0)
                        Lignes(idx).Kit = Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("KIT2"), False)
                        Lignes(idx).setAccesBD(dbAccess)
                        Lignes(idx).getUOM()
                        Lignes(idx).getCaracteristiques(False)
                    End If

                    ' idx now points to the child line when one was added, and otherwise to the
                    ' parent, which already has this value.
                    Lignes(idx).IDIncoterm = idIncotermDefault

                End If

            Next
        End If

    End Sub


    ''' <summary>
    ''' When GetInfosKit returns Nothing, neither IDSite nor Lignes change.
    ''' </summary>
    Public Sub getPNComponents(ByVal IDPN As Integer, ByVal IDSite As Integer)
        'Fonction pour charger les composants d'un kit et leurs pn iterchangeables
        'Descriptin des paramètres :
        ' IDPN : de type Integer contenant l'ID du PN kit dont on veut récupérer les composants
        ' IDSITE : de type Integer  contenant l'ID du site
        Dim TabIDPN() As Integer
        Dim PN As CPN = New CPN()

        PN.setAccesBD(dbAccess)

        TabIDPN = PN.GetInfosKit(IDPN)
        If Not TabIDPN Is Nothing Then
            ' Must be set before getInterchangePN, which reads IDSite. Client 0 leaves the
            ' incoterm at 0.
            Me.IDSite = IDSite
            getInterchangePN(TabIDPN, 0)
        End If

    End Sub



    ''' <summary>
    ''' Only lines from index to the end are filled, so a caller can update just the lines it
    ''' appended. Lignes must be non-empty whenever the stock query returns rows.
    ''' </summary>
    Public Sub getInfosQteStock(ByVal IDPN() As Integer, ByVal index As Integer, ByVal IDSite As Integer)
        'Fonction pour charger les infos de stock des PN
        'Descriptin des paramètres :
        ' IDPN : de type Integer contenant les ID des PN à charger
        ' IDSITE : de type Integer  contenant l'ID du site

        Dim dts As DataSet = New DataSet()
        Dim dv As DataView
        Dim PN As CPN = New CPN()

        PN.setAccesBD(dbAccess)

        ' The result carries the stock rows together with the certificates that the lines
        ' reference by ID.
        Dim result As CPN.CDatasetWithCertif = PN.getInfosQteStockWithCertif(IDPN, IDSite)
        dts = result.dts
        dv = dts.Tables(0).DefaultView

        'Get infos stocks
        If dts.Tables(0).Rows.Count > 0 Then
            For j As Integer = index To Lignes.Length - 1
                ' The filter is replaced for each line, and lines with no stock row keep their
                ' current values.
                dv.RowFilter = "IDREF = " & Lignes(j).IDPN
                If dv.Count > 0 Then
                    ' Index 0 takes the first stock row that matches the part.
                    SetInfosFromRequeteToLine(0, dv, Lignes(j), result)
                End If
            Next
        End If

        dts = Nothing
    End Sub

    ''' <summary>
    ''' Copies one stock row into a requisition line and marks it as coming from stock. The sale
    ''' currency is taken from the order, not the row.
    ''' </summary>
    Private Sub SetInfosFromRequeteToLine(ByVal idx As Integer, ByRef dv As DataView, ByRef lgnReq As CLigneRequisition, ByVal result As CPN.CDatasetWithCertif)
        lgnReq.IDTiersOrigine = Converter.ConvertDBNull(dv(idx).Item("IDDEPOT"), 0)
        lgnReq.IDCond = Converter.ConvertDBNull(dv(idx).Item("IDCOND"), 0)
        lgnReq.IDUOMAchat = Converter.ConvertDBNull(dv(idx).Item("IDUOM"), 0)
        lgnReq.IDUOMVente = Converter.ConvertDBNull(dv(idx).Item("IDUOMBASE"), 0)
        lgnReq.IDDeviseAchat = Converter.ConvertDBNull(dv(idx).Item("IDDEVISE"), 0)
        lgnReq.IDDeviseVente = IDDevise
        lgnReq.Origine = Converter.ConvertDBNull(dv(idx).Item("DEPOT"), "")
        lgnReq.Condition = Converter.ConvertDBNull(dv(idx).Item("COND"), "")
        lgnReq.PrixUnitaireAchat = Converter.ConvertDBNull(dv(idx).Item("PRIX"), 0)
        ' The quantity is the available quantity in base unit, matching IDUOMBASE, which is stored
        ' as the sale unit.
        lgnReq.Qte = Converter.ConvertDBNull(dv(idx).Item("QTEDISPOUOMBASE"), 0)
        lgnReq.PNDuStock = True
        lgnReq.m_TypeOrigine = CLigneCmdClient.TypeOrigine.Stock

        ' A certificate ID of 0 means the row has no certificate, and the line then keeps whatever
        ' Certif it had.
        Dim idLgnCertif As Integer = dv(0).Item("idlgnecertif")
        If idLgnCertif = 0 Then Return

        Dim certif As New CCertGroupe
        ' The certificate data is looked up in the result by the same ID and wrapped in a group
        ' before it is attached.
        certif.addCertif(idLgnCertif, result.certifs(idLgnCertif))

        lgnReq.Certif = certif
    End Sub

End Class
