' Loads, saves and deletes one outgoing shipment (an EXP row) together with its line array Lignes
' and package array Colis. It also produces print data sets, stock and site lists, a customer
' invoice, and statuses for linked documents. getGeneralInfos reads the header from VEXP and then
' appends the stored lines. The getInfosLigneFrom* methods instead build Lignes from stock
' reserved against a kit work order, a repair or an exchange document. save and modify write the
' header first, then the lines, the COC reference and the packages, in that order, and finally
' raise the statuses of the linked requisition and repair or exchange documents. CreateFromRF and
' ModifyFromRF drive that same path to build automatic deliveries from a receipt, one per
' requisition number found on it.
Imports TalvoVia.Constantes.Divers
Imports AMS_DBTools
Imports PeldeRex
Imports System.Text
Imports TalvoVia.KIT

<Serializable()> _
Public Class CDelivery

    ''' <summary>
    ''' Primary key of the EXP row. Zero means a shipment not yet stored. save replaces it with a
    ''' freshly allocated id, and every print, line, package and status query keys on it.
    ''' </summary>
    Public IDExpedition As Integer
    Public IDTransitaire As Integer
    ''' <summary>
    ''' Requisition the shipment serves. When it is non-zero, save, modify and del refresh that
    ''' requisition's status, and GenerateInvoice treats the shipment as an intersite invoice unless
    ''' a repair or exchange link is also set.
    ''' </summary>
    Public IDCmdClient As Integer
    Public IDCriticite As Integer
    Public IDSite As Integer
    Public IDTypeSortie As Integer
    ''' <summary>
    ''' Id of the NUMDOC row that holds the shipment number. When it is zero, save and modify insert
    ''' a new NUMDOC row before writing EXP, and CreateGeneralInfosFromRF sets it to zero on purpose
    ''' to trigger that insert.
    ''' </summary>
    Public IDNumDoc As Integer
    ''' <summary>
    ''' Format used only when a NUMDOC row is inserted. CreateGeneralInfosFromRF fills it from the
    ''' site's delivery format.
    ''' </summary>
    Public IDFormat As Integer
    ''' <summary>
    ''' Shipment number, stored both in NUMDOC and in EXP.NUMDOC. DejaPresent rejects a save when
    ''' another EXP row already carries it, and for dropship shipments it is appended to the
    ''' caller's ListeDocAuto.
    ''' </summary>
    Public NumeroBL As String
    Public AWB As String
    Public EX1EUR1 As String
    Public DateDocDouane As DateTime
    Public NumeroItem As Integer
    Public DateExpedition As DateTime
    Public NumCmdClient As String
    ''' <summary>
    ''' The three flag/date pairs record how the shipment left: hand delivered, collected, or
    ''' shipped. ChangeShippingDetails sets them in bulk, and modify writes NULL for any date still
    ''' at its default value.
    ''' </summary>
    Public m_flagHandDelivered As Boolean
    Public m_DateHandDelivered As DateTime
    Public m_flagCollectedByFA As Boolean
    Public m_DateCollectedByFA As DateTime
    Public m_flagShipped As Boolean
    Public m_DateShipped As DateTime
    Public Commentaire As String
    ''' <summary>
    ''' Delivery lines. Loaders grow this array one slot at a time with ReDim Preserve, so each call
    ''' appends to what is already there. On save, an entry with IDPN zero is deleted, an entry with
    ''' IDLigne zero is inserted, and any other entry is updated.
    ''' </summary>
    Public Lignes() As CLigneDelivery
    ''' <summary>
    ''' Packages. On save, an entry with Numero zero is deleted, an entry with IDColis zero is
    ''' created and linked through COLISEXP, and any other entry is updated.
    ''' </summary>
    Public Colis() As CPackage

    ''' <summary>
    ''' When set, EnregistreLignes passes FlagResa as False to every line, and save and modify
    ''' append NumeroBL to ListeDocAuto. Automatic deliveries built from a receipt always set it.
    ''' </summary>
    Public m_IsDropship As Boolean
    Public m_flagIntersite As Boolean
    ''' <summary>
    ''' Stored in EXP.AUTOGENERATE as 1 or 0. The public ModifyFromRF reads the stored value back
    ''' and does nothing when it is 0.
    ''' </summary>
    Public m_AutoGenerate As Boolean

    'Reference COCenclosed
    Public m_COCEnclosed As String

    'Foreign keys
    Public m_idRep_CmdFour As Integer
    ''' <summary>
    ''' Repair requisition link. When non-zero it feeds getInfosLigneFromRepairRequisition and
    ''' miseAJourStatutDNRepReq, and it makes GenerateInvoice build a type 1 invoice. Like the other
    ''' link fields, zero is written to EXP as SQL null.
    ''' </summary>
    Public m_idRep_CmdClient As Integer
    ''' <summary>
    ''' Customer exchange link. When non-zero it drives getInfosLigneFromExcClient and the exchange
    ''' status update. It also makes GenerateInvoice build a type 2 invoice, which wins over a
    ''' repair link because that assignment comes later.
    ''' </summary>
    Public m_idExc_CmdClient As Integer
    ''' <summary>
    ''' Supplier exchange link. When non-zero, save and modify run miseAJourStatutDNExcFour. If it
    ''' is the only link set, GenerateInvoice returns -2.
    ''' </summary>
    Public m_idExc_CmdFour As Integer
    ''' <summary>
    ''' Kit work order link. getInfosLigneFromWorkOrder uses it to find the requisition and the
    ''' per-kit quantities.
    ''' </summary>
    Public m_idKit_WorkOrder As Integer
    ''' <summary>
    ''' A default (empty) date is written to EXP as null by save and modify. Any other value is
    ''' written quoted.
    ''' </summary>
    Public DateReadyToShip As DateTime

    ''' <summary>
    ''' Excluded from serialization, so a deserialized instance holds Nothing here until setAccesBD
    ''' is called. Every database call in the class goes through this field, including those made by
    ''' the helper objects it is handed to.
    ''' </summary>
    <NonSerialized()> Private dbAccess As New AMS_DBTools.CDBAccess
    ''' <summary>
    ''' Helper used to allocate ids and build filtered queries. Methods that use it call
    ''' Tool.setAccesBD first because the helper keeps its own connection reference.
    ''' </summary>
    Private Tool As New CTools
    Private Converter As New CConvert

    ''' <summary>
    ''' Fills a dashboard counter object from the CALCUL_BAROMETRE_STORE procedure. The procedure
    ''' must return at least three result sets, each with at least one row. Only the first row of
    ''' each set is read.
    ''' </summary>
    Public Function getBarometreFromIDStore(ByVal idStore As Integer) As CBarometre
        Dim barometre As CBarometre
        Dim dtsBarometre As DataSet = dbAccess.executeRequeteSelect("exec CALCUL_BAROMETRE_STORE " & idStore)

        barometre = New CBarometre
        ' The first result set carries the counts of items in receipt, in total and for AOG.
        With dtsBarometre.Tables(0).Rows(0)
            barometre.NbItemInReceive = .Item("NBITEMINRECEIVE")
            barometre.NbItemInReceiveAOG = .Item("NBITEMINRECEIVE_AOG")
        End With

        ' The second result set carries the booked, eligible, alert and AOG counts.
        With dtsBarometre.Tables(1).Rows(0)
            barometre.NbItemBooked = .Item("NBITEMBOOKED")
            barometre.NbItemEligible = .Item("NBITEMELIGIBLE")
            barometre.NbAlert = .Item("NBALERT")
            barometre.NbAOG = .Item("NBAOG")
        End With

        ' The third result set carries the counts still to pack and the DN counts still to
        ' expedite, each with an AOG variant.
        With dtsBarometre.Tables(2).Rows(0)
            barometre.NbToPack = .Item("NB_TO_PACK")
            barometre.NbToPackAOG = .Item("NB_TO_PACK_AOG")
            barometre.NbDNToExp = .Item("NB_DN_TO_EXPEDIATE")
            barometre.NbDNToExpAOG = .Item("NB_DN_TO_EXPEDIATE_AOG")
        End With

        Return barometre
    End Function

    ''' <summary>
    ''' Builds a single picking-list data set for several requisitions at once. The ids are joined
    ''' into an IN list that is passed to the adapter as its filter text, with the sort order
    ''' appended to that same text.
    ''' </summary>
    Public Function getPickingListView(ByVal idsCmdClient As IEnumerable(Of Integer)) As dts_pickingListView
        Dim idsCmdClientString As String
        ' Each id is followed by ", ". For example, ids {4, 7} give "4, 7, ".
        For Each currentId As Integer In idsCmdClient
            idsCmdClientString += CStr(currentId) + ", "
        Next

        ' Removes the trailing separator, so "4, 7, " becomes "4, 7". The caller must pass at
        ' least one id, because the separator has to exist for this to work.
        idsCmdClientString = idsCmdClientString.Remove(idsCmdClientString.LastIndexOf(", "), 2)

        ' For the example above, the filter becomes "idcmdclient in (4, 7) order by CODE asc, BIN
        ' asc", so the rows come out grouped by code and then by bin.
        Dim reqFilter As String = String.Format("idcmdclient in ({0})", idsCmdClientString) + " order by CODE asc, BIN asc"
        Dim adapter As New CDataSetAdapter(LIST_ID.PICKING_LIST, dbAccess)
        Dim dataset As New dts_pickingListView
        adapter.load(dataset.TBL_vpicking_list_view, , reqFilter)

        Return dataset
    End Function

    ''' <summary>
    ''' Lists the orders to prepare for one site, earliest expected shipping date first. As in
    ''' getPickingListView, the ORDER BY text travels inside the filter string given to the adapter.
    ''' </summary>
    Public Function getOrderPreparation(ByVal idsite As Integer) As dts_orderPreparation
        Dim adapter As New CDataSetAdapter(LIST_ID.ORDER_PREPARATION, dbAccess)
        Dim dataset As New dts_orderPreparation
        Dim reqFilter As String = String.Format("idsite = {0}", idsite) + " order by REQ_EXPECTED_SHIPPING_DATE asc"
        adapter.load(dataset.TBL_VORDERPREPARATION, , reqFilter)

        Return dataset
    End Function

    ''' <summary>
    ''' Assembles everything the delivery slip prints into one typed data set: site header, outlet
    ''' coordinates, delivery address, shipment lines and shipment header. It reads the site from
    ''' EXP by IDExpedition, so only IDExpedition has to be set on the instance.
    ''' </summary>
    Public Function getBordereau_Print() As DTS_Bordereau_print
        Dim bordereau_Print As New DTS_Bordereau_print
        Dim idSite As Integer = DirectCast(dbAccess.executeRequeteSelectUnique("select idsite from exp where idexp = " & IDExpedition), Integer)

        'Recuperation des infos du site
        Dim adapter As New CDataSetAdapter(LIST_ID.BD_DELIVERY_DOCK_VSITE_PRINT, dbAccess)
        ' The adapter takes the site id as text here, while the other loads below pass integers.
        adapter.load(bordereau_Print.TBL_INFOSSITE_PRINT, CStr(idSite))

        'Coordonnées de site
        Dim site As New Third.CSite
        site.IDTiers = idSite
        site.setAccesBD(dbAccess)
        ' The site object's table is copied before merging, so the slip owns its rows
        ' independently of the helper's data set.
        bordereau_Print.TBL_VCOORD_OUTLET_FOR_PRINT.Merge(site.getCoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINT.Copy)

        Dim idClient As Integer = DirectCast(dbAccess.executeRequeteSelectUnique("select idcmdclient from exp where idexp =" & IDExpedition), Integer)
        ' The address source depends on what the shipment is linked to. A requisition gives its
        ' delivery address. Otherwise a repair supplier order is tried. With neither link, the
        ' address table stays empty.
        If idClient > 0 Then
            'récupération de l'adresse de livraison de la demande client
            Dim client As New CRequisition
            client.setAccesBD(dbAccess)
            client.IDCmdClient = idClient
            bordereau_Print.TBL_VCMDCLIENT_DELIVERYADRESS_PRINT.Merge(client.getDeliveryAdress_Print.TBL_VCMDCLIENT_DELIVERYADRESS_PRINT.Copy)
        Else
            ' Reuses idClient for the repair supplier order id, which is loaded through the
            ' CMDFOUR list into the same address table.
            idClient = DirectCast(dbAccess.executeRequeteSelectUnique("select idrep_cmdfour from exp where idexp =" & IDExpedition), Integer)
            If idClient > 0 Then
                adapter = New CDataSetAdapter(LIST_ID.CMDFOUR, dbAccess)
                adapter.load(bordereau_Print.TBL_VCMDCLIENT_DELIVERYADRESS_PRINT, idClient)
            End If
        End If

        'Récupération des lignes d'expédition
        bordereau_Print.TBL_VLGNS_PRINT.Merge(getLgns_Print.TBL_VLGNS_PRINT.Copy)
        'Récupération des infos de l'expedition
        bordereau_Print.TBL_VEXP_PRINT.Merge(getExp_Print.TBL_VEXP_PRINT.Copy)

        Return bordereau_Print
    End Function

    ''' <summary>
    ''' Loads the shipment header row used by the slip, keyed on IDExpedition.
    ''' </summary>
    Public Function getExp_Print() As DTS_exp_print
        Dim exp_print As New DTS_exp_print

        'récupération des infos de l'expedition
        Dim adapter As New CDataSetAdapter(LIST_ID.VEXP_PRINT, dbAccess)
        adapter.load(exp_print.TBL_VEXP_PRINT, IDExpedition)

        Return exp_print
    End Function

    ''' <summary>
    ''' Loads the printable shipment lines, keyed on IDExpedition.
    ''' </summary>
    Public Function getLgns_Print() As DTS_lgns_print
        Dim lgns_print As New DTS_lgns_print

        'récupération des lignes d'expedition
        Dim adapter As New CDataSetAdapter(LIST_ID.BD_DELIVERY_NOT_VLGNS_PRINT, dbAccess)
        adapter.load(lgns_print.TBL_VLGNS_PRINT, IDExpedition)

        Return lgns_print
    End Function

#Region "getListe"

    ''' <summary>
    ''' Loads the grid listing of shipments through the generic grid adapter. The blocking mode
    ''' decides how the load runs. The optional row filter and manual filter narrow the rows, and
    ''' the adapter and data set are wrapped together into one result.
    ''' </summary>
    Friend Function getListe(ByVal modeloading As eModeLoading, Optional ByVal ligneFiltre As IList(Of DataRow) = Nothing, Optional ByVal filtreManuel As String = "") As CListResult
        Dim dataAdapter = New CDataSetAdapter(LIST_ID.LIST_DELIVERY, dbAccess, CAllGridDescriptor.getInstance(), CDataSetAdapter.ETypeFiltrage.Generique)
        dataAdapter.setBlockingMode(modeloading)

        Dim dataset = New dts_listeDelivery
        dataAdapter.load(dataset.TBL_VLIST_DELIVERY, ligneFiltre, filtreManuel)

        Return CListResult.GetListResult(dataAdapter, dataset)
    End Function

    ''' <summary>
    ''' Older listing path. Tool builds the full SELECT from the named grid, the user's settings and
    ''' the filter values, always including IDEXP, ISDROPSHIP and FLAGINTERSITE from VEXP, and
    ''' DisplayAll is passed through to it.
    ''' </summary>
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim Requete As String

        Tool.setAccesBD(dbAccess)
        Requete = Tool.CreerRequeteFiltre(Spread, IDUser, "IDEXP, ISDROPSHIP, FLAGINTERSITE ", "FROM VEXP ", Filtre, "", True, DisplayAll)
        Return dbAccess.executeRequeteSelect(Requete)
    End Function


#End Region

    ''' <summary>
    ''' Prepares lines for a kit work order. It points the shipment at the work order's requisition,
    ''' loads that requisition's reserved stock as lines, then caps each line so that no part ships
    ''' more than its per-kit quantity times the number of kits. Lines are consumed in array order,
    ''' so earlier lines take the quantity first.
    ''' </summary>
    Public Sub getInfosLigneFromWorkOrder(ByVal nbKitToCreate As Integer, ByVal spread As String, ByVal idUser As Integer)
        ' The requisition is read through the work-order view. getInfosLigneRese below relies on
        ' IDCmdClient being set before it runs.
        Dim idCmdClientKit As Integer = CInt(dbAccess.executeRequeteSelectUnique("select idcmdclient from vkit_workorder where id = " & m_idKit_WorkOrder))
        Me.IDCmdClient = idCmdClientKit
        getInfosLigneRese(spread, idUser)

        'get kit_detail pas seulement pour update en fonction de ce qu'on a généré
        Dim logistique As New CWorkOrder(Me.m_idKit_WorkOrder)
        logistique.setDBAccess(dbAccess)
        Dim DTS_KitDetailsByWorkOrder = logistique.getKitDetailsByWorkOrder

        'initialiser dictionnaire
        Dim dicoQteRestante As New Dictionary(Of Integer, Decimal)
        ' One budget per part. For example, QTYPERKIT 2 and 3 kits give a budget of 6 for that
        ' IDREF. Dictionary.Add throws if the kit detail lists the same IDREF twice.
        For Each ligneKitDetail As DTS_KIT_DETAILS.TBL_VKIT_DETAILRow In DTS_KitDetailsByWorkOrder.TBL_VKIT_DETAIL
            dicoQteRestante.Add(ligneKitDetail.IDREF, ligneKitDetail.QTYPERKIT * nbKitToCreate)
        Next

        'parcourir la demande client, remplir les infos pn et mettre à jour le KIT_DETAIL

        For Each ligneCourante As CLigneDelivery In Me.Lignes
            ' Lines without a part number are not matched against the kit; they are kept with an
            ' ordered quantity of zero.
            If ligneCourante.PN = "" Then
                ligneCourante.QteCommandee = 0
            Else
                Dim lignesKitDetails() As DTS_KIT_DETAILS.TBL_VKIT_DETAILRow
                lignesKitDetails = DirectCast(DTS_KitDetailsByWorkOrder.TBL_VKIT_DETAIL.Select("IDREF = " & ligneCourante.IDPN), DTS_KIT_DETAILS.TBL_VKIT_DETAILRow())

                ' When the part itself is not in the kit detail, the line may carry an alternative
                ' part. The query finds the requisition line whose PN is the ALTPN of the line
                ' holding the current PN, and returns that base part's IDREF so the kit row can be
                ' found through it.
                If lignesKitDetails Is Nothing OrElse lignesKitDetails.Length = 0 Then
                    'on cherche si c'est une alternative
                    Dim idToCherch As Integer
                    ' Single quotes in the part number are doubled so they stay inside the SQL
                    ' literal.
                    idToCherch = CInt(dbAccess.executeRequeteSelectUnique("select vlgncmdclient.idref from vlgncmdclient right join vlgncmdclient as v2 on v2.altpn = vlgncmdclient.pn and v2.idcmdclient = vlgncmdclient.idcmdclient where vlgncmdclient.idcmdclient = " & idCmdClientKit & " and v2.pn = '" & Replace(ligneCourante.PN, "'", "''") & "' order by vlgncmdclient.item asc"))
                    lignesKitDetails = DirectCast(DTS_KitDetailsByWorkOrder.TBL_VKIT_DETAIL.Select("IDREF = " & idToCherch), DTS_KIT_DETAILS.TBL_VKIT_DETAILRow())

                    If lignesKitDetails.Length > 0 Then 'on a trouvé la base de l'alternative
                        ligneCourante.RangParent = lignesKitDetails(0).IDREF
                    End If
                End If

                ' The first kit row found gives the budget key. A line must resolve either
                ' directly or through its base part, because one row is needed here.
                Dim ligneKitDetail As DTS_KIT_DETAILS.TBL_VKIT_DETAILRow = lignesKitDetails(0)
                ' Trace with a budget of 6: a line ordering 4 keeps 4 and leaves 2; the next line
                ' ordering 5 is cut to 2 and leaves 0; any further line for that part gets 0.
                If ligneCourante.QteCommandee > dicoQteRestante.Item(ligneKitDetail.IDREF) Then
                    ligneCourante.QteCommandee = dicoQteRestante.Item(ligneKitDetail.IDREF)
                End If
                'mise à jour du dictionnaire
                dicoQteRestante.Item(ligneKitDetail.IDREF) -= ligneCourante.QteCommandee
                'remplir la ligne avec la demande client
                ligneCourante.QteExpediee = ligneCourante.QteCommandee
                'suggestion du reste à expedier et du max
                ligneCourante.QteMax = ligneCourante.QteExpediee
                ' The capped quantity becomes the quantity shipped, the maximum and the remainder,
                ' so the user starts from the full allowed amount.
                ligneCourante.QteRestante = ligneCourante.QteExpediee

                ligneCourante.RangParent = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds one delivery line per stock item reserved against each line of the repair
    ''' requisition, appending to Lignes. Every line ships 1, and its ordered quantity is the number
    ''' of reservations on its repair line.
    ''' </summary>
    Public Sub getInfosLigneFromRepairRequisition(ByVal spread As String, ByVal iduser As Integer)
        Dim reparationrequisition As New CRepairReq(Me.m_idRep_CmdClient)
        reparationrequisition.setDBAccess(Me.dbAccess)
        reparationrequisition.loadLine()

        Dim nbligneReserved As Integer = 0

        Dim req As String = "select isnull(count(idlgnexpclient),0) from lgnexpclient where idrep_lgncmdclient in (select id from rep_lgncmdclient where iddocparent =  " & reparationrequisition.CMD.ID & ")"

        Dim rang As Integer = 0

        ' For example, a repair line with three reserved items yields three delivery lines with
        ' Rang 1, 2 and 3, each with QteCommandee 3 and QteExpediee 1. Rang restarts at 1 for the
        ' next repair line.
        For Each lignerep As DTS_rep_lgncmdclient.TBL_REP_LGNCMDCLIENTRow In reparationrequisition.Ligne.TBL_REP_LGNCMDCLIENT.Rows
            rang += 1
            ' Reservation query. Column 0 is the stock line id and column 1 its serial number; the
            ' code below reads them by position.
            req = "select resestock.idlgne, lgne.sn from resestock left join lgne on lgne.idlgne = resestock.idlgne where resestock.idrep_lgncmdclient = " & lignerep.ID
            Dim dtsReseStock As DataSet = Me.dbAccess.executeRequeteSelect(req)
            For ilgnelgnereserve As Integer = 0 To dtsReseStock.Tables(0).Rows.Count - 1
                If Me.Lignes Is Nothing Then
                    ReDim Me.Lignes(0)
                Else
                    ReDim Preserve Me.Lignes(Me.Lignes.GetUpperBound(0) + 1)
                End If

                Dim currentline As CLigneDelivery
                Dim indexligne As Integer = Me.Lignes.GetUpperBound(0)

                Me.Lignes(indexligne) = New CLigneDelivery

                ' The full stock row supplies part, condition, batch, dates and depot for the
                ' line.
                Dim dtslgne As DataSet = Me.dbAccess.executeRequeteSelect("select * from lgne where idlgne = " & dtsReseStock.Tables(0).Rows(ilgnelgnereserve).Item("idlgne"))

                ' Part number, description and serialised flag come from the part object rather
                ' than from the stock row.
                Dim pn As New CPN
                pn.IDRef = CInt(dtslgne.Tables(0).Rows(0)("idref"))
                pn.setAccesBD(Me.dbAccess)
                pn.GetGeneralInfos()

                Dim convert As New CConvert


                currentline = Me.Lignes(indexligne)
                currentline.IDPN = pn.IDRef


                currentline.Rang = 1 + ilgnelgnereserve
                currentline.RangParent = 0
                currentline.IDLigneCmdClient = 0
                currentline.Selection = False
                currentline.Serialise = pn.Serialise
                currentline.PN = pn.PN
                currentline.m_IDCondExpediee = CInt(dtslgne.Tables(0).Rows(0).Item("IDCOND"))
                currentline.Description = pn.Description
                currentline.QteExpediee = 1
                currentline.QteCommandee = dtsReseStock.Tables(0).Rows.Count
                currentline.QteRestante = currentline.QteCommandee
                currentline.QteMax = currentline.QteCommandee

                currentline.IDUOMCommande = CInt(1)
                currentline.IDUOMExpedition = CInt(1)
                ' A null sale price is replaced by 0 on the repair data row itself before being
                ' copied, so the in-memory repair line changes as well.
                If lignerep.IsPRIXUNITVNull Then lignerep.PRIXUNITV = 0
                currentline.PrixUnitaire = lignerep.PRIXUNITV

                currentline.SN = CStr(dtsReseStock.Tables(0).Rows(ilgnelgnereserve).Item(1))
                currentline.BN = CStr(dtslgne.Tables(0).Rows(0).Item("bn"))
                ' ConvertDBNull with Nothing followed by CDate turns a null date column into the
                ' default Date value, which save later treats as no date.
                currentline.DateFab = CDate(convert.ConvertDBNull(dtslgne.Tables(0).Rows(0).Item("datefab"), Nothing))
                currentline.DateSortie = CDate(convert.ConvertDBNull(dtslgne.Tables(0).Rows(0).Item("datesortie"), Nothing))
                currentline.DatePeremption = CDate(convert.ConvertDBNull(dtslgne.Tables(0).Rows(0).Item("dateperemption"), Nothing))
                currentline.Localisation = ""
                currentline.m_idRep_LgnCmdClient = lignerep.ID
                currentline.IDLigneEntree = CInt(dtsReseStock.Tables(0).Rows(ilgnelgnereserve).Item(0))

                'libelle monnaie
                currentline.Devise = CStr(dbAccess.executeRequeteSelectUnique("select libelle from devise where iddevise = " & lignerep.IDDEVISEA))

                ' Both the ordered and the shipped condition take the label of the stock item's
                ' current condition.
                currentline.ConditionCommandee = CStr(dbAccess.executeRequeteSelectUnique("select libelle from cond where idcond = " & currentline.m_IDCondExpediee))
                currentline.ConditionExpediee = currentline.ConditionCommandee

                ' Depot code comes from the stock row's depot, and the bin label is looked up from
                ' the stock line.
                currentline.Depot = CStr(dbAccess.executeRequeteSelectUnique("select codename from vtiers where idtiers =" & dtslgne.Tables(0).Rows(0).Item("iddepot")))
                currentline.Localisation = CStr(dbAccess.executeRequeteSelectUnique("select localisation.libelle from lgne left join localisation on localisation.idlocalisation = lgne.idlocalisation where idlgne = " & currentline.IDLigneEntree))


                ' After the fields are filled, the line loads its UOM, characteristics and
                ' certifications through the shared connection. It needs IDPN and IDLigneEntree
                ' set beforehand.
                Me.Lignes(Me.Lignes.GetUpperBound(0)).setAccesBD(Me.dbAccess)
                Me.Lignes(Me.Lignes.GetUpperBound(0)).getUOM()
                Me.Lignes(Me.Lignes.GetUpperBound(0)).getCaracteristiques(True)
                Me.Lignes(Me.Lignes.GetUpperBound(0)).getCertifications(True)

                currentline = Nothing


            Next
        Next

    End Sub

    ''' <summary>
    ''' Builds exactly one line from the stock reserved against the customer exchange line. Unlike
    ''' the other loaders, it replaces Lignes instead of appending to it. Quantities are 1, price is
    ''' 0 and the dates stay at their defaults.
    ''' </summary>
    Public Sub getInfosLigneFromExcClient(ByVal spread As String, ByVal iduser As Integer)

        Dim excClient As New CExcClient(Me.m_idExc_CmdClient)
        excClient.setDBAccess(Me.dbAccess)
        excClient.loadLine()
        Dim lignecmdclientReparation As DTS_Exc_LgnCmdClient.TBL_EXC_LGNCMDCLIENTRow
        lignecmdclientReparation = excClient.Line

        ' One query returns the reserved stock line with its serial number, part id, part number
        ' and description. At least one reservation must exist, because row 0 is read directly.
        Dim req As String = "select resestock.idlgne, lgne.sn,ref.idref, ref.pn, description.libelle as description from resestock left join lgne on lgne.idlgne = resestock.idlgne left join ref on ref.idref = lgne.idref left join description on description.iddescription = ref.iddescription where resestock.idexc_lgncmdclient = " & lignecmdclientReparation.ID
        Dim dts As DataSet = Me.dbAccess.executeRequeteSelect(req)

        ' Only the first reservation is used. Its stock line id is written onto the in-memory
        ' exchange row, so the condition, depot and bin lookups below follow that item.
        lignecmdclientReparation.IDLGNE = CInt(dts.Tables(0).Rows(0).Item("idlgne"))


        Me.Lignes = New CLigneDelivery() {New CLigneDelivery}


        With Me.Lignes(0)


            .IDPN = CInt(dts.Tables(0).Rows(0).Item("idref"))
            .Rang = 1
            .RangParent = 0
            .IDLigneCmdClient = 0
            .Selection = False
            ' The serialised flag is read from the part on the exchange line, not from the
            ' reserved item's part.
            .Serialise = CBool(dbAccess.executeRequeteSelectUnique("select serialise from ref where idref = " & lignecmdclientReparation.IDREF))
            .PN = CStr(dts.Tables(0).Rows(0).Item("pn"))
            .m_IDCondExpediee = CInt(dbAccess.executeRequeteSelectUnique("select idcond from lgne where idlgne = " & lignecmdclientReparation.IDLGNE))
            .Description = CStr(dts.Tables(0).Rows(0).Item("description"))
            .QteExpediee = 1
            .QteRestante = 1
            .QteMax = 1
            .IDUOMCommande = CInt(1)
            .IDUOMExpedition = CInt(1)
            .QteCommandee = 1

            .PrixUnitaire = 0
            .SN = CStr(dts.Tables(0).Rows(0).Item(1))
            .BN = ""
            .DateFab = New Date
            .DateSortie = New Date
            .DatePeremption = New Date
            .m_idExc_LgnCmdClient = lignecmdclientReparation.ID
            .IDLigneEntree = CInt(dts.Tables(0).Rows(0).Item(0))
            'libelle monnaie
            If Not lignecmdclientReparation.IsIDDEVISEVNull Then
                ' The currency label is filled only when the exchange line has a sale currency;
                ' otherwise Devise keeps the line's default.
                .Devise = CStr(dbAccess.executeRequeteSelectUnique("select libelle from devise where iddevise = " & lignecmdclientReparation.IDDEVISEV))
            End If
            'localisation
            .Depot = CStr(dbAccess.executeRequeteSelectUnique("select vtiers.codename from lgne left join vtiers on vtiers.idtiers = lgne.iddepot where idlgne = " & lignecmdclientReparation.IDLGNE))
            .Localisation = CStr(dbAccess.executeRequeteSelectUnique("select localisation.libelle from lgne left join localisation on localisation.idlocalisation = lgne.idlocalisation where idlgne = " & lignecmdclientReparation.IDLGNE))
            ' Only the ordered condition is set here. ConditionExpediee is left at the line's
            ' default.
            .ConditionCommandee = CStr(dbAccess.executeRequeteSelectUnique("select libelle from cond where idcond = " & .m_IDCondExpediee))


            Me.Lignes(0).setAccesBD(Me.dbAccess)
            Me.Lignes(0).getUOM()
            Me.Lignes(0).getCaracteristiques(True)

            .IDLigneEntree = lignecmdclientReparation.IDLGNE


            Me.Lignes(0).getCertifications(True)

        End With


    End Sub

    ''' <summary>
    ''' Builds one line per stock item reserved against each supplier exchange line, appending to
    ''' Lignes. Every line has quantities of 1 and a zero price, and takes its condition and depot
    ''' from the exchange line rather than from the stock row.
    ''' </summary>
    Public Sub getInfosLigneFromExchangeOrder(ByVal spread As String, ByVal idUser As Integer)
        Dim exchangeFour As New CExcFour(Me.m_idExc_CmdFour)
        exchangeFour.setDBAccess(Me.dbAccess)
        exchangeFour.loadLine()

        Dim req As String

        Dim rang As Integer = 0

        For Each ligneexchFour As DTS_Exc_LgnCmdFour.TBL_EXC_LGNCMDFOURRow In exchangeFour.Ligne.TBL_EXC_LGNCMDFOUR.Rows
            rang += 1
            ' Reservation query. Column 0 is the stock line id and column 1 the serial number; the
            ' batch and part id are read by name.
            req = "select resestock.idlgne, lgne.sn, lgne.bn, lgne.idref from resestock left join lgne on lgne.idlgne = resestock.idlgne where resestock.idexc_lgncmdfour = " & ligneexchFour.ID
            Dim dtsReseStock As DataSet = Me.dbAccess.executeRequeteSelect(req)
            For ilgnelgnereserve As Integer = 0 To dtsReseStock.Tables(0).Rows.Count - 1
                If Me.Lignes Is Nothing Then
                    ReDim Me.Lignes(0)
                Else
                    ReDim Preserve Me.Lignes(Me.Lignes.GetUpperBound(0) + 1)
                End If

                Dim currentline As CLigneDelivery
                Dim indexligne As Integer = Me.Lignes.GetUpperBound(0)

                Me.Lignes(indexligne) = New CLigneDelivery


                Dim pn As New CPN
                pn.IDRef = CInt(dtsReseStock.Tables(0).Rows(0).Item("idref"))
                pn.setAccesBD(Me.dbAccess)
                pn.GetGeneralInfos()

                currentline = Me.Lignes(indexligne)
                currentline.IDPN = pn.IDRef


                ' Rang counts reservations within one exchange line and restarts at 1 for the next
                ' one.
                currentline.Rang = 1 + ilgnelgnereserve
                currentline.RangParent = 0
                currentline.IDLigneCmdClient = 0
                currentline.Selection = False
                currentline.Serialise = pn.Serialise
                currentline.PN = pn.PN
                ' Condition comes from the exchange line, and its label is looked up further down
                ' with the same id.
                currentline.m_IDCondExpediee = ligneexchFour.IDCOND
                currentline.Description = pn.Description
                currentline.QteExpediee = 1
                currentline.QteCommandee = 1
                currentline.QteRestante = 1
                currentline.QteMax = 1


                currentline.IDUOMCommande = CInt(1)
                currentline.IDUOMExpedition = CInt(1)

                currentline.PrixUnitaire = 0
                currentline.SN = CStr(dtsReseStock.Tables(0).Rows(ilgnelgnereserve).Item(1))
                currentline.BN = CStr(dtsReseStock.Tables(0).Rows(ilgnelgnereserve).Item("bn"))
                currentline.DateFab = New Date
                currentline.DateSortie = New Date
                currentline.DatePeremption = New Date
                currentline.Localisation = ""
                currentline.m_idExc_LgnCmdFour = ligneexchFour.ID
                currentline.IDLigneEntree = CInt(dtsReseStock.Tables(0).Rows(ilgnelgnereserve).Item(0))

                'libelle de la devise
                If Not ligneexchFour.IsIDDEVISENull Then
                    currentline.Devise = CStr(dbAccess.executeRequeteSelectUnique("select libelle from devise where iddevise = " & ligneexchFour.IDDEVISE))
                End If

                'depot
                currentline.Depot = CStr(dbAccess.executeRequeteSelectUnique("select codename from vtiers where idtiers = " & ligneexchFour.IDDEPOTRECE))

                'localisation
                currentline.Localisation = CStr(dbAccess.executeRequeteSelectUnique("select localisation.libelle from lgne left join localisation on localisation.idlocalisation = lgne.idlocalisation where idlgne = " & currentline.IDLigneEntree))

                'libelle condition commande
                currentline.ConditionCommandee = CStr(dbAccess.executeRequeteSelectUnique("select libelle from cond where idcond = " & ligneexchFour.IDCOND))

                Me.Lignes(Me.Lignes.GetUpperBound(0)).setAccesBD(Me.dbAccess)
                Me.Lignes(Me.Lignes.GetUpperBound(0)).getUOM()
                Me.Lignes(Me.Lignes.GetUpperBound(0)).getCaracteristiques(True)
                Me.Lignes(Me.Lignes.GetUpperBound(0)).getCertifications(True)

                currentline = Nothing


            Next

        Next

    End Sub

    ''' <summary>
    ''' Builds one line per reserved stock item whose stock row is marked selected, for each line of
    ''' the repair supplier order, appending to Lignes. The part comes from the repair line, and the
    ''' price is always written as 0.
    ''' </summary>
    Public Sub getInfosLigneFromRepairOrder(ByVal spread As String, ByVal idUser As Integer)
        Dim repaOrder As New CRepairCmdFour(Me.m_idRep_CmdFour)
        repaOrder.setDBAccess(Me.dbAccess)
        repaOrder.loadLine()

        Dim nbligneReserved As Integer = 0

        Dim req As String = "select isnull(count(idlgnexpclient),0) from lgnexpclient where idrep_lgncmdfour in (select id from rep_lgncmdfour where iddocparent =  " & repaOrder.CMD.ID & ")"
        nbligneReserved = CInt(Me.dbAccess.executeRequeteSelectUnique(req))
        Dim rang As Integer = 0


        For Each lignerep As DTS_rep_lgncmdfour.TBL_REP_LGNCMDFOURRow In repaOrder.Ligne.TBL_REP_LGNCMDFOUR.Rows
            rang += 1
            ' The filter on lgne.selection = 1 keeps only stock rows that are flagged selected, so
            ' unflagged reservations produce no line.
            req = "select resestock.idlgne, lgne.sn, lgne.bn, lgne.dateperemption, lgne.datefab, lgne.datesortie from resestock left join lgne on lgne.idlgne = resestock.idlgne where lgne.selection = 1 and resestock.idrep_lgncmdfour = " & lignerep.ID
            Dim dtsReseStock As DataSet = Me.dbAccess.executeRequeteSelect(req)

            For i As Integer = 0 To dtsReseStock.Tables(0).Rows.Count - 1
                If Me.Lignes Is Nothing Then
                    ReDim Me.Lignes(0)
                Else
                    ReDim Preserve Me.Lignes(Me.Lignes.GetUpperBound(0) + 1)
                End If

                Dim currentline As CLigneDelivery
                Dim indexligne As Integer = Me.Lignes.GetUpperBound(0)

                Me.Lignes(indexligne) = New CLigneDelivery

                Dim pn As New CPN
                pn.IDRef = lignerep.IDREF
                pn.setAccesBD(Me.dbAccess)
                pn.GetGeneralInfos()

                currentline = Me.Lignes(indexligne)
                currentline.IDPN = lignerep.IDREF


                ' Rang restarts at 1 for each repair order line. QteCommandee is the count of
                ' selected reservations for that line.
                currentline.Rang = 1 + i
                currentline.RangParent = 0
                currentline.IDLigneCmdClient = 0
                currentline.Selection = False
                currentline.Serialise = pn.Serialise
                currentline.PN = pn.PN
                currentline.m_IDCondExpediee = lignerep.IDCOND
                currentline.Description = pn.Description
                currentline.QteExpediee = CInt(1)
                currentline.QteCommandee = dtsReseStock.Tables(0).Rows.Count
                currentline.QteRestante = currentline.QteCommandee
                currentline.QteMax = currentline.QteCommandee

                currentline.IDUOMCommande = 1
                currentline.IDUOMExpedition = 1
                If Not lignerep.IsPRIXUNITNull Then
                    If Not lignerep.IsPRIXUNITNull Then lignerep.PRIXUNIT = 0
                    currentline.PrixUnitaire = 0
                End If
                currentline.PrixUnitaire = 0
                ' Null serial or batch numbers become empty strings, and null dates become the
                ' default Date.
                currentline.SN = CStr(Me.Converter.ConvertDBNull(dtsReseStock.Tables(0).Rows(i).Item("sn"), ""))
                currentline.BN = CStr(Me.Converter.ConvertDBNull(dtsReseStock.Tables(0).Rows(i).Item("bn"), ""))
                currentline.DateFab = CDate(Me.Converter.ConvertDBNull(dtsReseStock.Tables(0).Rows(i).Item("datefab"), Nothing))
                currentline.DateSortie = CDate(Me.Converter.ConvertDBNull(dtsReseStock.Tables(0).Rows(i).Item("datesortie"), Nothing))
                currentline.DatePeremption = CDate(Me.Converter.ConvertDBNull(dtsReseStock.Tables(0).Rows(i).Item("dateperemption"), Nothing))
                currentline.Localisation = ""
                currentline.m_idRep_LgnCmdFour = lignerep.ID
                currentline.IDLigneEntree = CInt(dtsReseStock.Tables(0).Rows(i).Item(0))

                'libelle monnaie
                If Not lignerep.IsIDDEVISENull Then
                    currentline.Devise = CStr(dbAccess.executeRequeteSelectUnique("select libelle from devise where iddevise = " & lignerep.IDDEVISE))
                End If

                'libelle depot
                currentline.Depot = CStr(dbAccess.executeRequeteSelectUnique("select codename from vtiers where idtiers = " & lignerep.IDDEPOTRECE))
                'localisation
                currentline.Localisation = CStr(dbAccess.executeRequeteSelectUnique("select localisation.libelle from lgne left join localisation on localisation.idlocalisation = lgne.idlocalisation where idlgne = " & currentline.IDLigneEntree))
                'libelle condition commande
                currentline.ConditionCommandee = CStr(dbAccess.executeRequeteSelectUnique("select libelle from cond where idcond = " & lignerep.IDCOND))

                ' The line loads its UOM, characteristics and certifications only after its ids
                ' are in place.
                Me.Lignes(Me.Lignes.GetUpperBound(0)).setAccesBD(Me.dbAccess)
                Me.Lignes(Me.Lignes.GetUpperBound(0)).getUOM()
                Me.Lignes(Me.Lignes.GetUpperBound(0)).getCaracteristiques(True)
                Me.Lignes(Me.Lignes.GetUpperBound(0)).getCertifications(True)

                currentline = Nothing

            Next
        Next

    End Sub

    ''' <summary>
    ''' Loads the header from VEXP for IDExpedition and then appends the stored lines. If no row is
    ''' found, the fields keep their current values but the lines are still requested.
    ''' </summary>
    Public Sub getGeneralInfos(ByVal Spread As String, ByVal IDUser As Integer)
        Dim Resultat As New DataSet
        Dim Requete As New System.Text.StringBuilder

        With Requete
            .Append("SELECT * FROM VEXP WHERE IDEXP = ").Append(IDExpedition)
        End With

        Resultat = dbAccess.executeRequeteSelect(Requete.ToString)


        If Resultat.Tables(0).Rows.Count > 0 Then
            With Resultat.Tables(0).Rows(0)
                ' Null columns map to zero, empty string, False or the default Date.
                Me.IDExpedition = CInt(Me.Converter.ConvertDBNull(.Item("IDEXP"), CInt(0)))
                Me.IDTransitaire = CInt(Me.Converter.ConvertDBNull(.Item("IDTRANS"), CInt(0)))
                Me.IDCmdClient = CInt(Me.Converter.ConvertDBNull(.Item("IDCMDCLIENT"), CInt(0)))
                Me.IDCriticite = CInt(Me.Converter.ConvertDBNull(.Item("IDCRITICITE"), CInt(0)))
                Me.IDSite = CInt(Me.Converter.ConvertDBNull(.Item("IDSITE"), CInt(0)))
                Me.IDTypeSortie = CInt(Me.Converter.ConvertDBNull(.Item("IDTYPES"), CInt(0)))
                Me.IDNumDoc = CInt(Me.Converter.ConvertDBNull(.Item("IDNUMDOC"), CInt(0)))
                Me.NumeroBL = CStr(Me.Converter.ConvertDBNull(.Item("NUMDOC"), ""))
                Me.AWB = CStr(Me.Converter.ConvertDBNull(.Item("AWB"), ""))
                Me.EX1EUR1 = CStr(Me.Converter.ConvertDBNull(.Item("DOCEXPORT"), ""))
                Me.DateDocDouane = CDate(Me.Converter.ConvertDBNull(.Item("DATEDOCDOUANE"), Nothing))
                Me.NumeroItem = CInt(Me.Converter.ConvertDBNull(.Item("NUMITEM"), 0))
                Me.DateExpedition = CDate(Me.Converter.ConvertDBNull(.Item("DATEEXP"), Nothing))
                Me.NumCmdClient = CStr(Me.Converter.ConvertDBNull(.Item("CMDCLIENT"), ""))
                Me.m_flagHandDelivered = CBool(Me.Converter.ConvertDBNull(.Item("FLAGHANDDELIVERED"), False))
                Me.m_DateHandDelivered = CDate(Me.Converter.ConvertDBNull(.Item("DATEHANDDELIVERED"), Nothing))
                Me.m_flagCollectedByFA = CBool(Me.Converter.ConvertDBNull(.Item("FLAGCOLLECTEDBYFA"), False))
                Me.m_DateCollectedByFA = CDate(Me.Converter.ConvertDBNull(.Item("DATECOLLECTEDBYFA"), Nothing))
                Me.m_flagShipped = CBool(Me.Converter.ConvertDBNull(.Item("FLAGSHIPPED"), False))
                Me.m_DateShipped = CDate(Me.Converter.ConvertDBNull(.Item("DATESHIPPED"), Nothing))
                Me.Commentaire = CStr(Me.Converter.ConvertDBNull(.Item("COMMENTAIRE"), ""))
                Me.m_IsDropship = CBool(Me.Converter.ConvertDBNull(.Item("ISDROPSHIP"), False))
                Me.m_flagIntersite = CBool(Me.Converter.ConvertDBNull(.Item("FLAGINTERSITE"), False))
                ' AUTOGENERATE is converted directly, without null mapping, so the column must
                ' hold a value.
                Me.m_AutoGenerate = CBool(.Item("AUTOGENERATE"))
                Me.m_COCEnclosed = CStr(Me.Converter.ConvertDBNull(.Item("COCENCLOSED"), ""))

                'Foreign keys
                Me.m_idRep_CmdFour = CInt(Me.Converter.ConvertDBNull(.Item("IDREP_CMDFOUR"), CInt(0)))
                Me.m_idRep_CmdClient = CInt(Me.Converter.ConvertDBNull(.Item("IDREP_CMDCLIENT"), CInt(0)))
                Me.m_idExc_CmdClient = CInt(Me.Converter.ConvertDBNull(.Item("IDEXC_CMDCLIENT"), CInt(0)))
                Me.m_idExc_CmdFour = CInt(Me.Converter.ConvertDBNull(.Item("IDEXC_CMDFOUR"), CInt(0)))
                Me.m_idKit_WorkOrder = CInt(Me.Converter.ConvertDBNull(.Item("IDKIT_WORKORDER"), CInt(0)))

                Me.DateReadyToShip = CDate(Me.Converter.ConvertDBNull(.Item("DATEREADYTOSHIP"), Nothing))
            End With
        End If

        'Récupération des lignes
        Me.getInfosLigne(Spread, IDUser)


        Resultat = Nothing
    End Sub

    ''' <summary>
    ''' Turns the requisition's still-reserved stock into new delivery lines, appending to Lignes.
    ''' The grid definition passed as Spread decides which columns come back, so each optional
    ''' column is read only if present.
    ''' </summary>
    Public Sub getInfosLigneRese(ByVal Spread As String, ByVal IDUser As Integer)
        Dim Resultat As DataSet
        Dim i As Integer
        Dim Ligne As New CLigneDelivery
        Dim Rang As Integer

        Ligne.setAccesBD(Me.dbAccess)
        ' The line object is used here only as a query helper for the reservation listing of
        ' IDCmdClient.
        Resultat = Ligne.getListeRese(Me.IDCmdClient, Spread, IDUser)

        If Resultat.Tables(0).Rows.Count > 0 Then
            ' Rang is a running counter starting at 1, so lines are numbered in result order.
            Rang = 1
            For i = 0 To Resultat.Tables(0).Rows.Count - 1
                If Me.Lignes Is Nothing Then
                    ReDim Me.Lignes(0)
                Else
                    ReDim Preserve Me.Lignes(Me.Lignes.GetUpperBound(0) + 1)
                End If

                Dim indiceAllocated As Integer = Me.Lignes.GetUpperBound(0)

                Me.Lignes(indiceAllocated) = New CLigneDelivery
                ' IDLigne briefly holds the stock line id so that the characteristic and
                ' certification loads below can use it. It is reset to 0 at the end so the line is
                ' inserted, not updated, on save.
                Me.Lignes(indiceAllocated).IDLigne = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDLGNE"), CInt(0)))
                Me.Lignes(indiceAllocated).IDLigneEntree = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDLGNE"), CInt(0)))
                Me.Lignes(indiceAllocated).IDPN = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDREF"), CInt(0)))
                Me.Lignes(indiceAllocated).Rang = Rang
                Me.Lignes(indiceAllocated).RangParent = 0
                Me.Lignes(indiceAllocated).IDLigneCmdClient = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDLGNCMDCLIENT"), CInt(0)))
                Me.Lignes(indiceAllocated).Selection = False
                Me.Lignes(indiceAllocated).Serialise = CBool(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("SERIALISE"), False))

                If Resultat.Tables(0).Columns.Contains("PN") Then
                    Me.Lignes(indiceAllocated).PN = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("PN"), ""))
                End If

                If Resultat.Tables(0).Columns.Contains("DESCRIPTION") Then
                    Me.Lignes(indiceAllocated).Description = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("DESCRIPTION"), ""))
                End If

                If Resultat.Tables(0).Columns.Contains("CONDCMD") Then
                    Me.Lignes(indiceAllocated).ConditionCommandee = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("CONDCMD"), ""))
                End If

                If Resultat.Tables(0).Columns.Contains("CONDEXP") Then
                    Me.Lignes(indiceAllocated).ConditionExpediee = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("CONDEXP"), ""))
                End If

                ' A serialised part always moves as one unit, so every quantity present in the
                ' columns is forced to 1 whatever the reservation says.
                If Me.Lignes(indiceAllocated).Serialise = True Then
                    If Resultat.Tables(0).Columns.Contains("QTECMD") Then
                        Me.Lignes(indiceAllocated).QteCommandee = 1
                    End If

                    If Resultat.Tables(0).Columns.Contains("QTERESE") Then
                        Me.Lignes(indiceAllocated).QteExpediee = 1
                        Me.Lignes(indiceAllocated).QteMax = 1
                    End If

                    If Resultat.Tables(0).Columns.Contains("QTERESTANTE") Then
                        Me.Lignes(indiceAllocated).QteRestante = 1
                    End If
                Else
                    If Resultat.Tables(0).Columns.Contains("QTECMD") Then
                        Me.Lignes(indiceAllocated).QteCommandee = CDec(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("QTECMD"), 0))
                    End If

                    If Resultat.Tables(0).Columns.Contains("QTERESE") Then
                        ' For other parts, the quantity shipped is the smaller of the reserved and
                        ' remaining quantities, while the maximum is the reserved quantity. For
                        ' example, QTERESE 10 and QTERESTANTE 4 give QteExpediee 4 and QteMax 10.
                        Me.Lignes(indiceAllocated).QteExpediee = CDec(Math.Min(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("QTERESE"), 0), Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("QTERESTANTE"), 0)))
                        Me.Lignes(indiceAllocated).QteMax = CDec(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("QTERESE"), 0))
                    End If

                    If Resultat.Tables(0).Columns.Contains("QTERESTANTE") Then
                        Me.Lignes(indiceAllocated).QteRestante = CDec(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("QTERESTANTE"), 0))
                    End If
                End If

                If Resultat.Tables(0).Columns.Contains("IDUOMBASE") Then
                    Me.Lignes(indiceAllocated).IDUOMBase = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDUOMBASE"), CInt(0)))
                End If

                If Resultat.Tables(0).Columns.Contains("IDUOM") Then
                    Me.Lignes(indiceAllocated).IDUOMCommande = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDUOM"), CInt(0)))
                End If

                If Resultat.Tables(0).Columns.Contains("IDUOMEXP") Then
                    Me.Lignes(indiceAllocated).IDUOMExpedition = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDUOMEXP"), CInt(0)))
                End If

                If Resultat.Tables(0).Columns.Contains("PRIX") Then
                    Me.Lignes(indiceAllocated).PrixUnitaire = CDec(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("PRIX"), 0))
                End If

                If Resultat.Tables(0).Columns.Contains("DEVISE") Then
                    Me.Lignes(indiceAllocated).Devise = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("DEVISE"), ""))
                End If

                If Resultat.Tables(0).Columns.Contains("SN") Then
                    Me.Lignes(indiceAllocated).SN = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("SN"), ""))
                End If

                If Resultat.Tables(0).Columns.Contains("BN") Then
                    Me.Lignes(indiceAllocated).BN = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("BN"), ""))
                End If

                If Resultat.Tables(0).Columns.Contains("INTERNALNUMBER") Then
                    Me.Lignes(indiceAllocated).INTERNALNUMBER = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("INTERNALNUMBER"), ""))
                End If

                If Resultat.Tables(0).Columns.Contains("DATEFAB") Then
                    Me.Lignes(indiceAllocated).DateFab = CDate(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("DATEFAB"), Nothing))
                End If

                If Resultat.Tables(0).Columns.Contains("DATESORTIE") Then
                    Me.Lignes(indiceAllocated).DateSortie = CDate(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("DATESORTIE"), Nothing))
                End If

                If Resultat.Tables(0).Columns.Contains("DATEPEREMPTION") Then
                    Me.Lignes(indiceAllocated).DatePeremption = CDate(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("DATEPEREMPTION"), Nothing))
                End If

                If Resultat.Tables(0).Columns.Contains("DEPOT") Then
                    Me.Lignes(indiceAllocated).Depot = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("DEPOT"), ""))
                End If

                If Resultat.Tables(0).Columns.Contains("LOCALISATION") Then
                    Me.Lignes(indiceAllocated).Localisation = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("LOCALISATION"), ""))
                End If

                If Resultat.Tables(0).Columns.Contains("IDCONDEXP") Then
                    Me.Lignes(indiceAllocated).m_IDCondExpediee = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDCONDEXP"), 0))
                End If

                'Incrémentation du rang.
                Rang = Rang + 1

                ' The lookups run while IDLigne still holds the stock line id. Certifications are
                ' requested with False here, unlike the other loaders.
                Me.Lignes(indiceAllocated).setAccesBD(Me.dbAccess)
                Me.Lignes(indiceAllocated).getUOM()
                Me.Lignes(indiceAllocated).getCaracteristiques(True)
                Me.Lignes(indiceAllocated).getCertifications(False)
                Me.Lignes(indiceAllocated).IDLigne = 0
            Next
        End If

        Resultat = Nothing
    End Sub

    ''' <summary>
    ''' Appends the lines already stored for this shipment. Columns beyond the fixed set are
    ''' optional and read only when the grid definition returned them. Rang comes from the stored
    ''' RANG column, not from a counter.
    ''' </summary>
    Public Sub getInfosLigne(ByVal Spread As String, ByVal IDUser As Integer)
        Dim Resultat As DataSet
        Dim i As Integer
        Dim Ligne As New CLigneDelivery
        Dim Rang As Integer

        Ligne.setAccesBD(Me.dbAccess)
        ' Queried by both requisition and shipment id. A Nothing result or an empty table leaves
        ' Lignes as it was.
        Resultat = Ligne.getListe(Me.IDCmdClient, Me.IDExpedition, Spread, IDUser)

        If Resultat IsNot Nothing AndAlso Resultat.Tables(0).Rows.Count > 0 Then
            Rang = 1
            For i = 0 To Resultat.Tables(0).Rows.Count - 1
                If Me.Lignes Is Nothing Then
                    ReDim Me.Lignes(0)
                Else
                    ReDim Preserve Me.Lignes(Me.Lignes.GetUpperBound(0) + 1)
                End If

                Dim indiceAllocated As Integer = Me.Lignes.GetUpperBound(0)

                Me.Lignes(indiceAllocated) = New CLigneDelivery
                Me.Lignes(indiceAllocated).IDLigne = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDLGNS"), CInt(0)))
                Me.Lignes(indiceAllocated).IDLigneEntree = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDLGNE"), CInt(0)))
                Me.Lignes(indiceAllocated).IDPN = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDREF"), CInt(0)))
                Me.Lignes(indiceAllocated).Rang = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("RANG"), CInt(0)))
                Me.Lignes(indiceAllocated).IDUOMBase = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDUOMBASE"), CInt(0)))
                Me.Lignes(indiceAllocated).RangParent = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("RANGPARENT"), CInt(0)))
                Me.Lignes(indiceAllocated).IDLigneCmdClient = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDLGNCMDCLIENT"), CInt(0)))
                Me.Lignes(indiceAllocated).Selection = CBool(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("SELECTION"), False))
                Me.Lignes(indiceAllocated).Serialise = CBool(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("SERIALISE"), False))

                If Resultat.Tables(0).Columns.Contains("PN") Then
                    Me.Lignes(indiceAllocated).PN = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("PN"), ""))
                End If

                If Resultat.Tables(0).Columns.Contains("DESCRIPTION") Then
                    Me.Lignes(indiceAllocated).Description = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("DESCRIPTION"), ""))
                End If

                If Resultat.Tables(0).Columns.Contains("CONDCMD") Then
                    Me.Lignes(indiceAllocated).ConditionCommandee = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("CONDCMD"), ""))
                End If

                If Resultat.Tables(0).Columns.Contains("CONDEXP") Then
                    Me.Lignes(indiceAllocated).ConditionExpediee = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("CONDEXP"), ""))
                End If

                If Resultat.Tables(0).Columns.Contains("QTECMD") Then
                    Me.Lignes(indiceAllocated).QteCommandee = CDec(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("QTECMD"), 0))
                End If

                If Resultat.Tables(0).Columns.Contains("QTEEXP") Then
                    Me.Lignes(indiceAllocated).QteExpediee = CDec(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("QTEEXP"), 0))
                End If

                If Resultat.Tables(0).Columns.Contains("IDUOMCMD") Then
                    Me.Lignes(indiceAllocated).IDUOMCommande = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDUOMCMD"), CInt(0)))
                End If

                If Resultat.Tables(0).Columns.Contains("IDUOMEXP") Then
                    Me.Lignes(indiceAllocated).IDUOMExpedition = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDUOMEXP"), CInt(0)))
                End If

                If Resultat.Tables(0).Columns.Contains("QTERESTANTE") Then
                    Me.Lignes(indiceAllocated).QteRestante = CDec(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("QTERESTANTE"), 0))
                End If

                If Resultat.Tables(0).Columns.Contains("QTERECUE") Then
                    ' The maximum shipped quantity is taken from QTERECUE.
                    Me.Lignes(indiceAllocated).QteMax = CDec(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("QTERECUE"), 0))
                End If

                If Resultat.Tables(0).Columns.Contains("PRIXUNITV") Then
                    Me.Lignes(indiceAllocated).PrixUnitaire = CDec(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("PRIXUNITV"), 0))
                End If

                If Resultat.Tables(0).Columns.Contains("DEVISE") Then
                    Me.Lignes(indiceAllocated).Devise = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("DEVISE"), ""))
                End If

                If Resultat.Tables(0).Columns.Contains("SN") Then
                    Me.Lignes(indiceAllocated).SN = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("SN"), ""))
                End If

                If Resultat.Tables(0).Columns.Contains("BN") Then
                    Me.Lignes(indiceAllocated).BN = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("BN"), ""))
                End If

                If Resultat.Tables(0).Columns.Contains("INTERNALNUMBER") Then
                    Me.Lignes(indiceAllocated).INTERNALNUMBER = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("INTERNALNUMBER"), ""))
                End If

                If Resultat.Tables(0).Columns.Contains("DATEFAB") Then
                    Me.Lignes(indiceAllocated).DateFab = CDate(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("DATEFAB"), Nothing))
                End If

                If Resultat.Tables(0).Columns.Contains("DATESORTIE") Then
                    Me.Lignes(indiceAllocated).DateSortie = CDate(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("DATESORTIE"), Nothing))
                End If

                If Resultat.Tables(0).Columns.Contains("DATEPEREMPTION") Then
                    Me.Lignes(indiceAllocated).DatePeremption = CDate(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("DATEPEREMPTION"), Nothing))
                End If

                If Resultat.Tables(0).Columns.Contains("DEPOT") Then
                    Me.Lignes(indiceAllocated).Depot = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("DEPOT"), ""))
                End If

                If Resultat.Tables(0).Columns.Contains("LOCALISATION") Then
                    Me.Lignes(indiceAllocated).Localisation = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("LOCALISATION"), ""))
                End If

                If Resultat.Tables(0).Columns.Contains("IDCONDEXP") Then
                    Me.Lignes(indiceAllocated).m_IDCondExpediee = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDCONDEXP"), 0))
                End If

                ' An inspection list is attached only when the column exists and holds a value.
                ' Its discrepancy number is copied alongside.
                If Resultat.Tables(0).Columns.Contains("IDINSPECTIONLIST") AndAlso Not TypeOf (Resultat.Tables(0).Rows(i).Item("IDINSPECTIONLIST")) Is System.DBNull Then
                    Me.Lignes(indiceAllocated).InspectionList = New CInspectionList()
                    Me.Lignes(indiceAllocated).InspectionList.IDInspectionList = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDINSPECTIONLIST"), 0))
                    Me.Lignes(indiceAllocated).InspectionList.Discrepancy.Numero = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("DISCREPANCY"), ""))
                End If

                'Incrémentation du rang.
                Rang = Rang + 1

                ' Each line then loads its UOM, characteristics and certifications from its stored
                ' ids.
                Me.Lignes(indiceAllocated).setAccesBD(Me.dbAccess)
                Me.Lignes(indiceAllocated).getUOM()
                Me.Lignes(indiceAllocated).getCaracteristiques(True)
                Me.Lignes(indiceAllocated).getCertifications(True)
            Next
        End If

        Resultat = Nothing
    End Sub

    ''' <summary>
    ''' Replaces Colis with the packages stored for this shipment, one per row in result order. With
    ''' no rows, Colis is left untouched.
    ''' </summary>
    Public Sub getInfosColis(ByVal Spread As String, ByVal IDUser As Integer)
        Dim Resultat As DataSet
        Dim i As Integer
        Dim Colis As New CPackage

        Colis.setAccesBD(Me.dbAccess)
        Resultat = Colis.getListeExpedition(IDExpedition, Spread, IDUser)

        If Resultat.Tables(0).Rows.Count > 0 Then
            ReDim Me.Colis(Resultat.Tables(0).Rows.Count - 1)

            For i = 0 To Resultat.Tables(0).Rows.Count - 1
                Me.Colis(i) = New CPackage
                Me.Colis(i).IDColis = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDCOLIS"), CInt(0)))
                Me.Colis(i).Longueur = CDec(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("LONGUEUR"), 0))
                Me.Colis(i).Largeur = CDec(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("LARGEUR"), 0))
                Me.Colis(i).Hauteur = CDec(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("HAUTEUR"), 0))
                Me.Colis(i).IDUniteDimension = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDUNITEDIM"), CInt(0)))
                Me.Colis(i).Poids = CDec(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("POIDS"), 0))
                Me.Colis(i).IDUnitePoids = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDUNITEPOIDS"), CInt(0)))

                ' The transport price and its currency are read together, only when the price
                ' column is present.
                If Resultat.Tables(0).Columns.Contains("PRIXTRANSPORT") Then
                    Me.Colis(i).PrixTransporteur = CDec(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("PRIXTRANSPORT"), 0))
                    Me.Colis(i).IDDevise = CDec(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDDEVISE"), 0))
                End If


                If Resultat.Tables(0).Columns.Contains("NUMERO") Then
                    ' A null package number defaults to 1, so a loaded package is never taken for
                    ' a deletion marker (Numero zero) on the next save.
                    Me.Colis(i).Numero = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("NUMERO"), CInt(1)))
                End If

                If Resultat.Tables(0).Columns.Contains("COMMENTAIRE") Then
                    Me.Colis(i).Commentaire = CStr(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("COMMENTAIRE"), ""))
                End If

            Next
        End If

        Resultat = Nothing
    End Sub

    ''' <summary>
    ''' Replaces Lignes with one fresh line per part id, in the same order, and lets each line load
    ''' its part details. An empty input array gives an empty Lignes array.
    ''' </summary>
    Public Sub getPNInfos(ByVal IDPN() As Integer)
        Dim i As Integer

        ReDim Me.Lignes(IDPN.GetUpperBound(0))

        For i = 0 To Me.Lignes.GetUpperBound(0)
            Me.Lignes(i) = New CLigneDelivery
            Me.Lignes(i).IDPN = IDPN(i)
            Me.Lignes(i).setAccesBD(Me.dbAccess)
            Me.Lignes(i).getInfosPN()
        Next
    End Sub

    ''' <summary>
    ''' Creates a new shipment. The order is: number check, new key, optional NUMDOC row, EXP row,
    ''' lines, COC reference, packages, then linked statuses. It returns the new IDEXP, or the
    ''' negated error session id if any line failed with a duplicate number; for example, session 57
    ''' gives -57.
    ''' </summary>
    Public Function save(ByVal IDUser As Integer, ByRef ListeDocAuto As Object(), ByVal SaveOnlyDN As Boolean) As Integer
        ' Another EXP row with the same NUMDOC aborts the save before anything is written.
        If DejaPresent() = True Then
            Throw New System.Data.DuplicateNameException()
        End If

        Tool.setAccesBD(dbAccess)
        'Itialisation de la valeur de la clé primaire.
        Me.IDExpedition = Tool.getFirstID("EXP", "IDEXP")


        Dim Requete As New System.Text.StringBuilder

        'Numero BL
        If Me.IDNumDoc = 0 Then
            Me.IDNumDoc = Tool.getFirstID("NUMDOC", "IDNUMDOC")

            Requete = New System.Text.StringBuilder
            ' Text values are written as double-quoted literals, and TexteSQL doubles any embedded
            ' double quote to match.
            Requete.Append("INSERT INTO NUMDOC(IDNUMDOC, IDFORMAT, LIBELLE, [USER], DATE, idsoustypedoc) VALUES(")
            Requete.Append(Me.IDNumDoc).Append(", ")
            Requete.Append(Me.IDFormat).Append(", """)
            Requete.Append(TexteSQL(Me.NumeroBL)).Append(""", ")
            Requete.Append(IDUser).Append(", """)
            Requete.Append(Now).Append(""", 6)")

            dbAccess.executeRequeteAction(Requete.ToString)
        End If


        ' For dropship shipments, the shipment number is appended to the caller's list of
        ' generated documents, creating the list if needed.
        If Me.m_IsDropship Then
            If ListeDocAuto Is Nothing Then
                ReDim ListeDocAuto(0)
            Else
                ReDim Preserve ListeDocAuto(ListeDocAuto.GetUpperBound(0) + 1)
            End If

            ListeDocAuto(ListeDocAuto.GetUpperBound(0)) = NumeroBL
        End If

        Requete = New System.Text.StringBuilder
        ' The values below are appended in exactly the order of this column list. Adding a column
        ' means adding its value at the same position.
        Requete.Append("INSERT INTO EXP(IDEXP, IDTRANS, IDCMDCLIENT, IDCRITICITE, IDSITE, IDTYPES, DATEEXP, AWB, EX1EUR1, DATEDOCDOUANE, NUMITEM, IDNUMDOC, NUMDOC, FLAGHANDDELIVERED,DATEHANDDELIVERED,FLAGCOLLECTEDBYFA,DATECOLLECTEDBYFA,FLAGSHIPPED,DATESHIPPED, COMMENTAIRE, IDREP_CMDFOUR, IDREP_CMDCLIENT, IDEXC_CMDCLIENT, IDEXC_CMDFOUR, IDKIT_WORKORDER, DATEREADYTOSHIP, [USER], DATE, AUTOGENERATE, COCENCLOSED) VALUES(")
        Requete.Append(Me.IDExpedition).Append(", ")
        Requete.Append(Me.IDTransitaire).Append(", ")
        Requete.Append(Me.IDCmdClient).Append(", ")
        Requete.Append(Me.IDCriticite).Append(", ")
        Requete.Append(Me.IDSite).Append(", ")
        Requete.Append(Me.IDTypeSortie).Append(", """)
        Requete.Append(DateExpedition).Append(""", """)
        Requete.Append(TexteSQL(Me.AWB)).Append(""", """)
        Requete.Append(TexteSQL(Me.EX1EUR1)).Append(""",")
        Requete.Append(CConvert.ValueToDbString(Me.DateDocDouane)).Append(",""")
        Requete.Append(Me.NumeroItem).Append(""", ")
        Requete.Append(Me.IDNumDoc).Append(", """)
        Requete.Append(TexteSQL(Me.NumeroBL)).Append(""", ")
        ' Convert.ToSingle turns a Boolean into 1 or 0 for the flag columns.
        Requete.Append(Convert.ToSingle(Me.m_flagHandDelivered)).Append(", ")
        Requete.Append(CConvert.ValueToDbString(Me.m_DateHandDelivered)).Append(", ")
        Requete.Append(Convert.ToSingle(Me.m_flagCollectedByFA)).Append(", ")
        Requete.Append(CConvert.ValueToDbString(Me.m_DateCollectedByFA)).Append(", ")
        Requete.Append(Convert.ToSingle(Me.m_flagShipped)).Append(", ")
        Requete.Append(CConvert.ValueToDbString(Me.m_DateShipped)).Append(", """)
        Requete.Append(TexteSQL(Me.Commentaire)).Append(""", ")

        'Champs foreign keys
        If Me.m_idRep_CmdFour = 0 Then
            Requete.Append("null, ")
        Else
            Requete.Append(Me.m_idRep_CmdFour).Append(", ")
        End If

        If Me.m_idRep_CmdClient = 0 Then
            Requete.Append("null, ")
        Else
            Requete.Append(Me.m_idRep_CmdClient).Append(", ")
        End If

        If Me.m_idExc_CmdClient = 0 Then
            Requete.Append("null, ")
        Else
            Requete.Append(Me.m_idExc_CmdClient).Append(", ")
        End If

        If Me.m_idExc_CmdFour = 0 Then
            Requete.Append("null, ")
        Else
            Requete.Append(Me.m_idExc_CmdFour).Append(", ")
        End If

        If Me.m_idKit_WorkOrder = 0 Then
            Requete.Append("null, ")
        Else
            Requete.Append(Me.m_idKit_WorkOrder).Append(", ")
        End If

        ' A default date means none was set, so the column becomes null. Otherwise the value is
        ' written in single quotes.
        If Me.DateReadyToShip <> New Date Then
            Requete.Append("'").Append(Me.DateReadyToShip).Append("', ")
        Else
            Requete.Append("null, ")
        End If

        Requete.Append(IDUser).Append(", """)
        Requete.Append(Now).Append(""",")

        If Me.m_AutoGenerate Then
            Requete.Append(1).Append(",""")
        Else
            Requete.Append(0).Append(",""")
        End If

        Requete.Append(TexteSQL(Me.m_COCEnclosed)).Append(""" )")

        dbAccess.executeRequeteAction(Requete.ToString)

        Dim Erreur As Integer
        ' Lines are saved only after the EXP row exists, because they are written against
        ' IDExpedition. Their error session id is kept for the return value.
        Erreur = EnregistreLignes(IDUser)

        'Modification de la reference COC
        ModifyCOCEnclosed(Me.IDExpedition)

        ' Packages come after the COC update. New packages are linked to IDExpedition in COLISEXP.
        EnregistreColis(IDUser)

        'Mise à jour du statut de la requisition
        Dim e As New RSDelivery.Erreur

        If Me.IDCmdClient <> 0 Then
            Dim Produit As New CRequisition
            Produit.IDCmdClient = Me.IDCmdClient

            ' Because this uses And rather than AndAlso, the intersite query runs even when
            ' SaveOnlyDN is set. The receipt is created only when SaveOnlyDN is False.
            If Me.IsCameFromRequisitionIntersiteWithDS() And Not SaveOnlyDN Then
                'creation automatique de la reception
                Dim FA As New CReceipt
                FA.setAccesBD(dbAccess)
                ' The matching receipt is built from this shipment, and its number may be added to
                ' ListeDocAuto.
                Call FA.CreateFromDN(Me, IDUser, True, ListeDocAuto)
            End If

            ' Runs after the lines are stored, because the remaining quantities it checks are
            ' summed from the saved LGNS rows.
            Me.MiseAJourStatutRequisition(False)
        End If

        ' Each linked repair or exchange document is updated from the lines just saved.
        miseAJourStatutDocsReparation()

        ' A non-zero session id means at least one line failed; it is returned as a negative value
        ' so callers can tell it from a valid key.
        If Erreur <> 0 Then
            Return 0 - Erreur
        Else
            Return Me.IDExpedition
        End If
    End Function

    ''' <summary>
    ''' Runs every updater whose link is set, so a shipment with several links updates several
    ''' documents.
    ''' </summary>
    Private Sub miseAJourStatutDocsReparation()
        If Me.m_idRep_CmdFour <> 0 Then
            miseAJourStatutDNRO()
        End If

        If Me.m_idRep_CmdClient <> 0 Then
            miseAJourStatutDNRepReq()
        End If

        If Me.m_idExc_CmdClient <> 0 Then
            miseAJourStatutDNExcClient()
        End If

        If Me.m_idExc_CmdFour <> 0 Then
            miseAJourStatutDNExcFour()
        End If
    End Sub

    ''' <summary>
    ''' Sets fixed status codes on the supplier exchange and on the customer exchange it belongs to.
    ''' Unlike the other updaters, there is no guard against lowering a status.
    ''' </summary>
    Private Sub miseAJourStatutDNExcFour()
        Me.dbAccess.executeRequeteAction("update exc_cmdfour set idstatut = 157 where id = " & Me.m_idExc_CmdFour)
        Me.dbAccess.executeRequeteAction("update exc_cmdclient set idstatut = 140 where id = (select idexc_cmdclient from exc_cmdfour where id = " & Me.m_idExc_CmdFour & ")")
    End Sub

    ''' <summary>
    ''' The target status depends on the exchange type. The "idstatut &lt;" guard means a status is
    ''' only ever raised. Any type other than the four handled throws.
    ''' </summary>
    Private Sub miseAJourStatutDNExcClient()
        Dim typeEchange As Integer = CInt(Me.dbAccess.executeRequeteSelectUnique("select idexctype from exc_cmdclient where id = " & Me.m_idExc_CmdClient))

        If typeEchange = eExcType.CustomerExchange Or typeEchange = eExcType.Loan Then
            Me.dbAccess.executeRequeteAction("update exc_cmdclient set idstatut = 116 where id = " & Me.m_idExc_CmdClient & " and idstatut < 116")
        ElseIf typeEchange = eExcType.Advanced_Exchange Or typeEchange = eExcType.Partial_Loan Then
            Me.dbAccess.executeRequeteAction("update exc_cmdclient set idstatut = 138 where id = " & Me.m_idExc_CmdClient & " and idstatut < 138")
        Else
            Throw New Exception("CDelivery.miseAJourStatutDNExcClient : type d'echange non géré.")
        End If
    End Sub

    ''' <summary>
    ''' Compares the quantity to repair with the quantity on all shipments of this repair
    ''' requisition. For example, 3 to repair and 2 shipped gives EnCoursExpedition, while 3 shipped
    ''' gives ClôturéeSoldée. The update only raises the status.
    ''' </summary>
    Private Sub miseAJourStatutDNRepReq()
        Dim nbItemToRepair As Integer
        Dim nbItemInDN As Integer
        Dim nouveauStatut As Integer
        Dim requete As String

        requete = "select qtytorepair from rep_lgncmdclient where iddocparent = " & Me.m_idRep_CmdClient
        nbItemToRepair = CInt(Me.dbAccess.executeRequeteSelectUnique(requete))

        'bilan sur les items en DN en cours pour cette docReparation. 
        requete = "select isnull(sum(qte),0) from rep_cmdclient left join exp on exp.idrep_cmdclient = rep_cmdclient.id left join lgnexpclient on lgnexpclient.idexp = exp.idexp left join lgns on lgns.idlgns = lgnexpclient.idlgns where rep_cmdclient.id = " & Me.m_idRep_CmdClient

        nbItemInDN = CInt(Me.dbAccess.executeRequeteSelectUnique(requete))

        If nbItemInDN < nbItemToRepair Then
            nouveauStatut = Statut.RRQ.EnCoursExpedition
        Else
            nouveauStatut = Statut.RRQ.ClôturéeSoldée
        End If

        requete = "update rep_cmdclient set idstatut = " & nouveauStatut & " where id = " & Me.m_idRep_CmdClient & " and idstatut < " & nouveauStatut
        Me.dbAccess.executeRequeteAction(requete)
    End Sub

    ''' <summary>
    ''' Chooses the supplier repair order status from the first row of sent and to-repair
    ''' quantities. Sent 0 gives EnAttenteExpedition, sent below the target gives EnCoursExpedition,
    ''' and anything else gives EnAttenteQuotation. For example, 4 to repair and 4 sent gives
    ''' EnAttenteQuotation. The update never lowers the status.
    ''' </summary>
    Private Sub miseAJourStatutDNRO()
        Dim ds As DataSet
        Dim nbItemsEnvoyes As Decimal = 0
        Dim nbItemsToRepair As Decimal = 0
        Dim newIDStatut As Integer = 0
        Dim requete As String = "select qtytorepair, qtyenvoye from vrep_lgncmdfour where iddocparent = " & Me.m_idRep_CmdFour

        ds = Me.dbAccess.executeRequeteSelect(requete)

        'on a forcement une ligne
        If ds.Tables(0).Rows.Count = 0 Then
            Return
        End If

        With ds.Tables(0).Rows(0)
            nbItemsEnvoyes = CDec(.Item("qtyenvoye"))
            nbItemsToRepair = CDec(.Item("qtytorepair"))
        End With

        If nbItemsEnvoyes = 0 Then
            newIDStatut = Statut.RO.EnAttenteExpedition
        ElseIf nbItemsEnvoyes < nbItemsToRepair Then
            newIDStatut = Statut.RO.EnCoursExpedition
        Else
            newIDStatut = Statut.RO.EnAttenteQuotation
        End If

        requete = "update rep_cmdfour set idstatut = " & newIDStatut & " where id = " & Me.m_idRep_CmdFour & " and idstatut < " & newIDStatut
        Me.dbAccess.executeRequeteAction(requete)
    End Sub

    ''' <summary>
    ''' Updates an existing shipment in the same order as save, but without the duplicate-number
    ''' check and without reallocating the key. It returns IDExpedition, or the negated error
    ''' session id when a line fails.
    ''' </summary>
    Public Function modify(ByVal IDUser As Integer, ByRef ListeDocAuto As Object()) As Integer
        Dim Erreur As Integer
        Dim Requete As New System.Text.StringBuilder
        ' Scratch text reused for each link column, holding either "null" or the id.
        Dim IDRF As String

        'Numero BL
        If Me.IDNumDoc = 0 Then
            Tool.setAccesBD(dbAccess)
            Me.IDNumDoc = Tool.getFirstID("NUMDOC", "IDNUMDOC")

            Requete = New System.Text.StringBuilder
            Requete.Append("INSERT INTO NUMDOC(IDNUMDOC, IDFORMAT, LIBELLE, [USER], DATE, idsoustypedoc) VALUES(")
            Requete.Append(Me.IDNumDoc).Append(", ")
            Requete.Append(Me.IDFormat).Append(", """)
            Requete.Append(TexteSQL(Me.NumeroBL)).Append(""", ")
            Requete.Append(IDUser).Append(", """)
            Requete.Append(Now).Append(""", 6)")

            dbAccess.executeRequeteAction(Requete.ToString)
        End If

        Requete = New System.Text.StringBuilder
        Requete.Append("UPDATE EXP SET ")
        Requete.Append("IDTRANS = ").Append(Me.IDTransitaire).Append(", ")
        Requete.Append("IDCMDCLIENT = ").Append(Me.IDCmdClient).Append(", ")
        Requete.Append("IDCRITICITE = ").Append(Me.IDCriticite).Append(", ")
        Requete.Append("IDSITE = ").Append(Me.IDSite).Append(", ")
        Requete.Append("IDTYPES = ").Append(Me.IDTypeSortie).Append(", ")
        Requete.Append("DATEEXP = """).Append(Me.DateExpedition).Append(""", ")
        Requete.Append("AWB = """).Append(TexteSQL(Me.AWB)).Append(""", ")
        Requete.Append("EX1EUR1 = """).Append(TexteSQL(Me.EX1EUR1)).Append(""", ")
        ' Unlike save, the customs document date is always written as a quoted value, even when it
        ' is the default date.
        Requete.Append("DATEDOCDOUANE = """).Append(Me.DateDocDouane).Append(""", ")
        Requete.Append("NUMITEM = ").Append(Me.NumeroItem).Append(", ")
        Requete.Append("IDNUMDOC = ").Append(Me.IDNumDoc).Append(", ")
        Requete.Append("NUMDOC = """).Append(TexteSQL(Me.NumeroBL)).Append(""", ")
        Requete.Append("FLAGHANDDELIVERED = ").Append(Convert.ToSingle(Me.m_flagHandDelivered)).Append(", ")
        Requete.Append("DATEHANDDELIVERED = ")
        ' Comparing a Date with Nothing tests for the default Date value, which is written as
        ' NULL.
        If Me.m_DateHandDelivered = Nothing Then
            Requete.Append("NULL, ")
        Else
            Requete.Append("""").Append(Me.m_DateHandDelivered).Append(""", ")
        End If
        Requete.Append("FLAGCOLLECTEDBYFA = ").Append(Convert.ToSingle(Me.m_flagCollectedByFA)).Append(", ")
        Requete.Append("DATECOLLECTEDBYFA = ")
        If Me.m_DateCollectedByFA = Nothing Then
            Requete.Append("NULL, ")
        Else
            Requete.Append("""").Append(Me.m_DateCollectedByFA).Append(""", ")
        End If
        Requete.Append("FLAGSHIPPED = ").Append(Convert.ToSingle(Me.m_flagShipped)).Append(", ")
        Requete.Append("DATESHIPPED = ")
        If Me.m_DateShipped = Nothing Then
            Requete.Append("NULL, ")
        Else
            Requete.Append("""").Append(Me.m_DateShipped).Append(""", ")
        End If

        Requete.Append("COMMENTAIRE = """).Append(TexteSQL(Me.Commentaire)).Append(""", ")
        If Me.m_idRep_CmdFour = 0 Then
            IDRF = "null"
        Else
            IDRF = CStr(Me.m_idRep_CmdFour)
        End If
        Requete.Append("IDREP_CMDFOUR = ").Append(IDRF).Append(", ")

        If Me.m_idRep_CmdClient = 0 Then
            IDRF = "null"
        Else
            IDRF = CStr(Me.m_idRep_CmdClient)
        End If
        Requete.Append("IDREP_CMDCLIENT = ").Append(IDRF).Append(", ")

        If Me.m_idExc_CmdClient = 0 Then
            IDRF = "null"
        Else
            IDRF = CStr(Me.m_idExc_CmdClient)
        End If
        Requete.Append("IDEXC_CMDCLIENT = ").Append(IDRF).Append(", ")

        If Me.m_idExc_CmdFour = 0 Then
            IDRF = "null"
        Else
            IDRF = CStr(Me.m_idExc_CmdFour)
        End If
        Requete.Append("IDEXC_CMDFOUR = ").Append(IDRF).Append(", ")

        If Me.m_idKit_WorkOrder = 0 Then
            IDRF = "null"
        Else
            IDRF = CStr(Me.m_idKit_WorkOrder)
        End If
        Requete.Append("IDKIT_WORKORDER = ").Append(IDRF).Append(", ")

        If Me.DateReadyToShip <> New Date Then
            Requete.Append("DATEREADYTOSHIP = '" & Me.DateReadyToShip & "', ")
        Else
            Requete.Append("DATEREADYTOSHIP = null, ")
        End If


        Requete.Append("[USER] = ").Append(IDUser).Append(", ")
        Requete.Append("[DATE] = """).Append(Now).Append(""", ")

        If Me.m_AutoGenerate Then
            Requete.Append("AUTOGENERATE = ").Append(1).Append(",")
        Else
            Requete.Append("AUTOGENERATE = ").Append(0).Append(",")
        End If

        ' For strings, Nothing and "" compare equal, so an empty reference also takes the else
        ' branch. Both branches leave an empty value when nothing is set.
        If Me.m_COCEnclosed <> Nothing Then
            Requete.Append("COCENCLOSED = """).Append(TexteSQL(Me.m_COCEnclosed)).Append(""" ")
        Else
            Requete.Append("COCENCLOSED = """).Append(""" ")
        End If


        ' The WHERE clause on IDEXP limits the update to this shipment's row.
        Requete.Append(" WHERE IDEXP = ").Append(Me.IDExpedition)

        dbAccess.executeRequeteAction(Requete.ToString)

        If Me.m_IsDropship Then
            If ListeDocAuto Is Nothing Then
                ReDim ListeDocAuto(0)
            Else
                ReDim Preserve ListeDocAuto(ListeDocAuto.GetUpperBound(0) + 1)
            End If

            ListeDocAuto(ListeDocAuto.GetUpperBound(0)) = NumeroBL
        End If

        Erreur = EnregistreLignes(IDUser)

        'Modification de la reference COC
        ModifyCOCEnclosed(Me.IDExpedition)
        EnregistreColis(IDUser)

        'Mise à jour du statut de la requisition
        If Me.IDCmdClient <> 0 Then
            Dim Produit As New CRequisition
            Produit.IDCmdClient = Me.IDCmdClient

            ' On modify, an existing automatic receipt is updated instead of created; GetIDRFAuto
            ' returns 0 when no receipt is found.
            If Me.IsCameFromRequisitionIntersiteWithDS() Then
                Dim AutoReception As New CReceipt
                'return iddocauto (if there is ...)
                AutoReception.setAccesBD(dbAccess)
                AutoReception.IDReception = Me.GetIDRFAuto()

                If AutoReception.IDReception > 0 Then
                    AutoReception.ModifyFromDN(Me, IDUser, ListeDocAuto, True)
                End If
            End If

            Me.MiseAJourStatutRequisition(False)
        End If

        miseAJourStatutDocsReparation()

        If Erreur <> 0 Then
            Return 0 - Erreur
        Else
            Return Me.IDExpedition
        End If
    End Function


    ''' <summary>
    ''' Deletes the shipment unless it has already been invoiced. It returns the list of blocking
    ''' message keys in that case, and Nothing once the deletion is done. flagResa is passed to each
    ''' line's own deletion.
    ''' </summary>
    Public Function del(ByVal flagResa As Boolean) As ArrayList
        ' Removes the SE rows tied to this shipment's lines before the invoice check runs.
        dbAccess.executeRequeteAction("delete from se where idlgns in (select idlgns from lgnexpclient where idexp = " & IDExpedition & ")")
        Dim ListeDocUtilise As ArrayList

        ListeDocUtilise = Me.DejaUtilise
        If ListeDocUtilise.Count > 0 Then
            'Des pièces d'expedition ont déjà été facturées ==> Suppression impossible.
            Return ListeDocUtilise
        Else
            'Suppression possible.
            'Recuperation de l'ID de la commande client pour la ligne a supprimer.
            Me.IDCmdClient = CInt(Me.Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDCMDCLIENT FROM EXP WHERE EXP.IDEXP = " & IDExpedition), CInt(0)))
            ' The receipt created automatically for an intersite dropship requisition is removed
            ' along with the shipment.
            If Me.IDCmdClient <> 0 Then
                Me.DeleteRFAuto()
            End If

            Dim Resultat As DataSet
            ' Each stored line is rebuilt with its stock line, part, requisition line, base-unit
            ' quantity and selection, which is what the line's own delete method works from.
            Resultat = dbAccess.executeRequeteSelect("SELECT LGNS.IDLGNS, LGNS.SELECTION, LGNS.QTEUOMBASE, LGNE.IDLGNE, LGNE.IDREF, LGNEXPCLIENT.IDLGNCMDCLIENT FROM LGNS LEFT JOIN ES ON LGNS.IDLGNS = ES.IDLGNS LEFT JOIN LGNE ON ES.IDLGNE = LGNE.IDLGNE LEFT JOIN LGNEXPCLIENT ON LGNS.IDLGNS = LGNEXPCLIENT.IDLGNS WHERE LGNEXPCLIENT.IDEXP = " & Me.IDExpedition)

            Dim Ligne As CLigneDelivery
            If Resultat.Tables(0).Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To Resultat.Tables(0).Rows.Count - 1
                    Ligne = New CLigneDelivery
                    Ligne.IDLigne = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDLGNS"), CInt(0)))
                    Ligne.IDPN = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDREF"), CInt(0)))
                    Ligne.IDLigneEntree = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDLGNE"), CInt(0)))
                    Ligne.IDLigneCmdClient = CInt(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("IDLGNCMDCLIENT"), CInt(0)))
                    Ligne.QteExpediee = CDec(Me.Converter.ConvertDBNull(Resultat.Tables(0).Rows(i).Item("QTEUOMBASE"), 0))
                    ' SELECTION goes through Single before Boolean, so a non-zero value reads as
                    ' True.
                    Ligne.Selection = CBool(Convert.ToSingle(Resultat.Tables(0).Rows(i).Item("SELECTION")))

                    Ligne.setAccesBD(dbAccess)
                    Ligne.del(flagResa)
                Next
            End If

            'Suppression des colis liés a l'expedition
            dbAccess.executeRequeteAction("DELETE FROM COLISEXP WHERE IDEXP = " & IDExpedition)

            'suppression de l'expedition
            dbAccess.executeRequeteAction("DELETE FROM EXP WHERE IDEXP = " & IDExpedition)

            'Mise à jour du statut de la requisition
            If Me.IDCmdClient <> 0 Then
                Dim Produit As New CRequisition
                Produit.IDCmdClient = Me.IDCmdClient

                ' Deletion mode lets the requisition fall back to an earlier status when no
                ' shipment remains.
                Me.MiseAJourStatutRequisition(True)
            End If
        End If

        Return Nothing
    End Function

#Region "Enregistrement des lignes/colis/documents associés"

    ''' <summary>
    ''' Saves, updates or deletes each line. The function's own return value serves as the error
    ''' session id: it stays 0 until the first line fails with a duplicate number. Other exceptions
    ''' propagate to the caller.
    ''' </summary>
    Private Function EnregistreLignes(ByVal IDUser As Integer) As Integer
        Dim i As Integer
        Dim FlagResa As Boolean


        ' Dropship lines are saved with FlagResa False; all others with True.
        FlagResa = Not m_IsDropship

        'Enregistrement des lignes.
        If Not Me.Lignes Is Nothing Then
            For i = 0 To Me.Lignes.GetUpperBound(0)
                Me.Lignes(i).setAccesBD(Me.dbAccess)

                If Me.Lignes(i).IDPN = 0 Then
                    'Suppression de la ligne
                    Me.Lignes(i).del(FlagResa)
                Else
                    Try
                        If Me.Lignes(i).IDLigne <> 0 Then
                            'modification de la ligne.
                            Me.Lignes(i).modify(IDUser, IDTypeSortie, FlagResa)
                        Else
                            'Création de la ligne.
                            Me.Lignes(i).save(IDUser, IDTypeSortie, FlagResa, IDExpedition)
                        End If

                    Catch Err As System.Data.DuplicateNameException


                        ' The first failure allocates one ERREUR session id. Every later failure
                        ' records its line under that same session, with the message key
                        ' "Error_NumDocUsed".
                        If EnregistreLignes = 0 Then
                            Tool.setAccesBD(dbAccess)
                            EnregistreLignes = Tool.getFirstID("ERREUR", "IDSESSION")
                        End If
                        dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & EnregistreLignes & ", " & Me.Lignes(i).IDLigne & ", ""Error_NumDocUsed"")")

                    End Try
                End If
            Next
        End If
    End Function


    ''' <summary>
    ''' Saves, updates or deletes each package according to its Numero and IDColis. A package
    ''' created here is linked to the shipment using the IDColis it holds after its save.
    ''' </summary>
    Private Sub EnregistreColis(ByVal IDUser As Integer)
        Dim i As Integer

        'Enregistrement des colis.
        If Not Me.Colis Is Nothing Then
            For i = 0 To Me.Colis.GetUpperBound(0)
                Me.Colis(i).setAccesBD(Me.dbAccess)

                If Me.Colis(i).Numero = 0 Then
                    'Suppression du colis
                    Me.Colis(i).del()
                Else
                    If Me.Colis(i).IDColis <> 0 Then
                        'modification du colis.
                        Me.Colis(i).modify(IDUser)
                    Else
                        'Création du colis.
                        Me.Colis(i).save(IDUser)

                        'Enregistrement de la relation achatclient/colis client.
                        dbAccess.executeRequeteAction("INSERT INTO COLISEXP(IDCOLIS, IDEXP) VALUES(" & Me.Colis(i).IDColis & ", " & Me.IDExpedition & ")")
                    End If
                End If
            Next
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Sets the connection used by every database call in the class. Call it before any other
    ''' method on a deserialized instance.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As AMS_DBTools.CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

#Region "Fonctions privées"

    ''' <summary>
    ''' Doubles every double quote, because the statements in this class delimit text with double
    ''' quotes. For example, 12"A becomes 12""A.
    ''' </summary>
    Private Shared Function TexteSQL(ByVal valeur As String) As String
        Return Replace(valeur, """", """""")
    End Function

    ''' <summary>
    ''' True when another EXP row, other than this one, already uses NumeroBL. In save it runs
    ''' before the key is reallocated, so it compares against the current IDExpedition.
    ''' </summary>
    Private Function DejaPresent() As Boolean
        Dim TotalOccurence As Integer
        Dim Requete As New System.Text.StringBuilder

        Requete.Append("SELECT 1 FROM EXP WHERE EXP.NUMDOC = """).Append(TexteSQL(Me.NumeroBL)).Append(""" AND EXP.IDEXP <> " & Me.IDExpedition)
        TotalOccurence = CInt(dbAccess.executeRequeteSelectUnique(Requete.ToString))
        Return TotalOccurence <> 0
    End Function

    ''' <summary>
    ''' Returns one message key per reason the shipment cannot be removed. Currently the only check
    ''' is for lines already on an invoice of type 1.
    ''' </summary>
    Public Function DejaUtilise() As ArrayList
        Dim ListeDocUtilise As New ArrayList

        'Facture
        If dbAccess.executeRequeteSelectUnique("SELECT COUNT(LGNFACTURE.IDLGNFACTURE) FROM LGNFACTURE INNER JOIN LGNexpclient ON LGNFACTURE.IDLGN = LGNexpclient.IDLGNs and LGNexpclient.IDexp = " & IDExpedition & " inner join facture on facture.idfacture = lgnfacture.idfacture and facture.idtypefacture = 1") > 0 Then
            ListeDocUtilise.Add("Error_PNAlreadyInvoiced")
        End If

        Return ListeDocUtilise
    End Function

    ''' <summary>
    ''' Builds the check-list print data set for the shipment passed in, with four tables: shipment
    ''' lines, inspection questions, certifications and site header. The site header uses the
    ''' instance's IDSite, so that field must match the shipment.
    ''' </summary>
    Public Function getPrintInfosCheckList(ByVal IDExpedition As Integer) As DataSet
        Dim LigneResultat As DataRow
        Dim dtsCheckList As DataSet
        Dim Certification As New DataTable
        Dim Resultat As DataTable
        Dim DepotProcess As New DataTable
        Dim Question As DataTable
        Dim dtsInfosSite As DTS_Infossite_Print
        Dim column As System.Data.DataColumn
        Dim RowResultat3 As DataRow
        Dim Requete As New System.Text.StringBuilder()

        dtsCheckList = New DataSet("DataSetCheckListExpe")

        ' Schema of the question table: one row per line and question, with the recorded value and
        ' the default value.
        column = New System.Data.DataColumn
        column.DataType = System.Type.GetType("System.Int32")
        column.ColumnName = "IDLGNS"
        DepotProcess.Columns.Add(column)
        column = New System.Data.DataColumn
        column.DataType = System.Type.GetType("System.String")
        column.ColumnName = "LIBELLE"
        DepotProcess.Columns.Add(column)
        column = New System.Data.DataColumn
        column.DataType = System.Type.GetType("System.Int32")
        column.ColumnName = "VALEUR"
        DepotProcess.Columns.Add(column)
        column = New System.Data.DataColumn
        column.DataType = System.Type.GetType("System.Int32")
        column.ColumnName = "VALEURDEF"
        DepotProcess.Columns.Add(column)

        Requete.Remove(0, Len(Requete.ToString))
        Requete.Append("SELECT EXP.IDEXP AS IDEXPEDITION, " & _
                       " EXP.NUMDOC AS NUMEXPEDITION,EXP.AWB, EXP.DATEEXP,")
        Requete.Append("TIERS.NOM AS NOMFOURNISSEUR, TIERS_1.NOM AS TRANSITAIRE,")
        Requete.Append("CMDCLIENT.NUMDOC AS NUMDOCCMDCLIENT,")
        Requete.Append("LGNS.IDLGNS, LGNS.QTE, LGNS.IDDISCREPANCY AS IDDISCREPANCYPN, LGNS.DISCREPANCY,")
        Requete.Append("DISCREPANCY.DATELIMITE, CAST(DISCREPANCY.ENTREESTOCK AS int) AS ENTREESTOCK, DISCREPANCY.COMCORRECTION, DISCREPANCY.DATECORRECTION, DISCREPANCY.COMDISCREPANCY, DISCREPANCY.DATEDISCREPANCY, DISCREPANCY.NUMDOC AS NUMDOCDISCREPANCY, DISCREPANCY.IDNUMDOC,")
        Requete.Append("UTILISATEUR.PRENOM + ' ' + UTILISATEUR.NOM AS OPERATEURDISCREPANCY,")
        Requete.Append("UTILISATEUR_1.PRENOM + ' ' + UTILISATEUR_1.NOM AS OPERATEURCORRECTION,")
        Requete.Append("UTILISATEUR_2.PRENOM  + ' ' + UTILISATEUR_2.NOM AS OPERATEUR, ")
        Requete.Append("UTILISATEUR_3.PRENOM  + ' ' + UTILISATEUR_3.NOM AS OPERATEURAPPROBATIONDISCREPANCY,")
        Requete.Append("UTILISATEUR_4.PRENOM  + ' ' + UTILISATEUR_4.NOM AS OPERATEURAPPROBATIONCORRECTION,")
        Requete.Append("LGNE.SN, LGNE.BN,")
        Requete.Append("COND.LIBELLE AS LIBELLECOND, LGNS.IDINSPECTIONLIST AS IDINSPECTIONLISTPN,")
        Requete.Append("UOM.LIBELLE AS LIBELLEUOM, ")
        Requete.Append("REF.PN AS REFPN, [DESCRIPTION].LIBELLE AS LIBELLEPN, ")
        Requete.Append("LOCALISATION.LIBELLE as BINNUMBER ")
        Requete.Append("FROM EXP ")
        Requete.Append("LEFT JOIN UTILISATEUR UTILISATEUR_2 ON EXP.[USER] = UTILISATEUR_2.IDUTILISATEUR ")
        Requete.Append("LEFT JOIN TIERS TIERS_1 ON EXP.IDTRANS = TIERS_1.IDTIERS ")
        Requete.Append("LEFT JOIN CMDCLIENT ON EXP.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT ")
        Requete.Append("LEFT JOIN TIERS ON CMDCLIENT.IDCLIENT = TIERS.IDTIERS ")
        Requete.Append("LEFT JOIN LGNEXPCLIENT ON LGNEXPCLIENT.IDEXP = EXP.IDEXP ")
        Requete.Append("LEFT JOIN LGNS ON LGNS.IDLGNS = LGNEXPCLIENT.IDLGNS ")
        Requete.Append("LEFT JOIN REF ON LGNS.IDREF = REF.IDREF ")
        Requete.Append("LEFT JOIN [DESCRIPTION] ON REF.IDDESCRIPTION = [DESCRIPTION].IDDESCRIPTION ")
        Requete.Append("LEFT JOIN UOM ON UOM.IDUOM = LGNS.IDUOM ")
        Requete.Append("LEFT JOIN DISCREPANCY ON DISCREPANCY.IDDISCREPANCY = LGNS.IDDISCREPANCY ")
        Requete.Append("LEFT JOIN UTILISATEUR ON UTILISATEUR.IDUTILISATEUR = DISCREPANCY.IDOPERATEURDISCREPANCY ")
        Requete.Append("LEFT JOIN UTILISATEUR UTILISATEUR_1 ON DISCREPANCY.IDOPERATEURCORRECTION = UTILISATEUR_1.IDUTILISATEUR ")
        Requete.Append("LEFT JOIN UTILISATEUR UTILISATEUR_3 ON UTILISATEUR_3.IDUTILISATEUR = DISCREPANCY.IDOPDISVAL ")
        Requete.Append("LEFT JOIN UTILISATEUR UTILISATEUR_4 ON dbo.DISCREPANCY.IDOPCORVAL = UTILISATEUR_4.IDUTILISATEUR ")
        Requete.Append("LEFT JOIN ES ON ES.IDLGNS = LGNS.IDLGNS ")
        Requete.Append("LEFT JOIN LGNE ON ES.IDLGNE = LGNE.IDLGNE ")
        Requete.Append("LEFT JOIN COND ON COND.IDCOND = LGNE.IDCOND ")

        ' Stock is joined on both part and depot, so the bin shown is the location of that part in
        ' the depot the item came from.
        Requete.Append("LEFT JOIN STOCK ON STOCK.IDREF = REF.IDREF AND STOCK.IDDEPOT = LGNE.IDDEPOT ")
        Requete.Append("LEFT JOIN LOCALISATION ON LOCALISATION.IDLOCALISATION = STOCK.IDLOCALISATION ")

        ' Only selected lines are printed, in their stored Rang order.
        Requete.Append("WHERE EXP.IDEXP = " & IDExpedition & " AND LGNS.SELECTION = 1 ORDER BY LGNS.RANG ASC")

        Resultat = Me.dbAccess.executeRequeteSelect(Requete.ToString).Tables(0).Copy

        If Resultat.Rows.Count > 0 Then
            Dim tempStrBuilder As New System.Text.StringBuilder
            For i As Integer = 0 To Resultat.Rows.Count - 1
                If tempStrBuilder.Length > 0 Then
                    tempStrBuilder.Append(", ")
                End If
                tempStrBuilder.Append(Resultat.Rows(i).Item("IDLGNS"))
            Next

            ' Certifications are fetched for those lines through their stock links. With no lines,
            ' the certification table stays empty and has no columns.
            If tempStrBuilder.Length <> 0 Then
                Requete.Remove(0, Len(Requete.ToString))
                Requete.Append("SELECT es.idlgns AS IDLGNS, LIBELLE, IDCERTIFICATION ")
                Requete.Append("FROM CERTIF_LGNE left join es on es.idlgne = certif_lgne.iddocparent INNER JOIN CERTIFICATION ON CERTIF_LGNE.IDCERTIF = CERTIFICATION.IDCERTIFICATION WHERE es.idlgns IN (" & tempStrBuilder.ToString & ")")
                Certification = Me.dbAccess.executeRequeteSelect(Requete.ToString).Tables(0).Copy
            End If


            For j As Integer = 0 To Resultat.Rows.Count - 1
                Requete.Remove(0, Len(Requete.ToString))
                ' Lines without an inspection list add no questions. List id 0 means no results
                ' were recorded, so every default question is listed with its default as both
                ' value and default.
                If Not TypeOf Resultat.Rows(j).Item("IDINSPECTIONLISTPN") Is System.DBNull Then
                    Requete.Remove(0, Len(Requete.ToString))
                    If Resultat.Rows(j).Item("IDINSPECTIONLISTPN") = 0 Then
                        Requete.Append("SELECT LIBELLE, VALEURDEF ")
                        Requete.Append("FROM INSPECTIONS ")
                        Question = Me.dbAccess.executeRequeteSelect(Requete.ToString).Tables(0).Copy
                        For Each LigneResultat In Question.Rows
                            RowResultat3 = DepotProcess.NewRow
                            RowResultat3.Item("IDLGNS") = Resultat.Rows(j).Item("IDLGNS")
                            RowResultat3.Item("LIBELLE") = LigneResultat.Item("LIBELLE")
                            RowResultat3.Item("VALEUR") = LigneResultat.Item("VALEURDEF")
                            RowResultat3.Item("VALEURDEF") = LigneResultat.Item("VALEURDEF")
                            DepotProcess.Rows.Add(RowResultat3)
                        Next LigneResultat

                    Else
                        ' Otherwise the recorded answers are listed. Questions marked neutral get
                        ' NA as their default value instead of the stored default.
                        Requete.Append("SELECT INSPECTIONS.NEUTRE, INSPECTIONS.LIBELLE, RESULTATINSPECTIONS.VALEUR, INSPECTIONS.VALEURDEF ")
                        Requete.Append("FROM RESULTATINSPECTIONS ")
                        Requete.Append("LEFT OUTER JOIN INSPECTIONS ON RESULTATINSPECTIONS.IDINSPECTION = INSPECTIONS.IDINSPECTION ")
                        Requete.Append("WHERE (RESULTATINSPECTIONS.IDINSPECTIONLIST = " & Resultat.Rows(j).Item("IDINSPECTIONLISTPN") & ")")

                        Question = Me.dbAccess.executeRequeteSelect(Requete.ToString).Tables(0).Copy
                        For Each LigneResultat In Question.Rows
                            RowResultat3 = DepotProcess.NewRow
                            RowResultat3.Item("IDLGNS") = Resultat.Rows(j).Item("IDLGNS")
                            RowResultat3.Item("LIBELLE") = LigneResultat.Item("LIBELLE")
                            RowResultat3.Item("VALEUR") = LigneResultat.Item("VALEUR")
                            If CBool(Converter.ConvertDBNull(LigneResultat.Item("NEUTRE"), False)) Then
                                RowResultat3.Item("VALEURDEF") = Constantes.InspectionList.QuestionValues.NA
                            Else
                                RowResultat3.Item("VALEURDEF") = LigneResultat.Item("VALEURDEF")
                            End If

                            DepotProcess.Rows.Add(RowResultat3)
                        Next LigneResultat

                    End If
                End If
            Next
        End If

        Resultat.TableName = "INFOSEXPEDITION"
        DepotProcess.TableName = "QUESTION"
        Certification.TableName = "CERTIFICATION"
        dtsCheckList.Tables.Add(Resultat)
        dtsCheckList.Tables.Add(DepotProcess)
        dtsCheckList.Tables.Add(Certification)
        ' The site header table is copied in so the data set owns its own rows.
        dtsInfosSite = TalvoVia.Third.CSite.getInfosPrint(dbAccess, Me.IDSite)
        dtsCheckList.Tables.Add(dtsInfosSite.TBL_INFOSSITE_PRINT.Copy)

        Return dtsCheckList

    End Function

    ''' <summary>
    ''' Lists the sites the user belongs to, plus the shipment's own site even if the user is not
    ''' attached to it. The UNION removes duplicates, and the result is sorted by name.
    ''' </summary>
    Public Function getListeSites(ByVal IDUser As Integer) As DataSet

        Return dbAccess.executeRequeteSelect("SELECT TIERS.IDTIERS, TIERS.NOM FROM UTILISATEUR INNER JOIN UTILISATEURSITE ON UTILISATEURSITE.IDUTILISATEUR = UTILISATEUR.IDUTILISATEUR INNER JOIN TIERS ON TIERS.IDTIERS = UTILISATEURSITE.IDSITE WHERE UTILISATEUR.IDUTILISATEUR = " & IDUser & " UNION SELECT TIERS.IDTIERS, TIERS.NOM FROM EXP INNER JOIN TIERS ON TIERS.IDTIERS = EXP.IDSITE WHERE EXP.IDEXP = " & IDExpedition & " ORDER BY TIERS.NOM ASC")
    End Function


    ''' <summary>
    ''' Sets the requisition status from what is left to ship on its selected lines. Shipped
    ''' quantities exclude lines flagged as discrepancies and lines not selected.
    ''' </summary>
    Private Sub MiseAJourStatutRequisition(ByVal ModeSuppression As Boolean)
        Dim ds As DataSet
        Dim i As Integer
        Dim EnCoursExpedition As Boolean

        'Recuperation des qtes restantes
        ds = dbAccess.executeRequeteSelect("SELECT ISNULL(LGNCMDCLIENT.QTE, 0) / ISNULL(UOMPN.VALEUR, 1) - (SELECT ISNULL(SUM(LGNS.QTEUOMBASE), 0) FROM LGNS LEFT JOIN LGNEXPCLIENT ON LGNS.IDLGNS = LGNEXPCLIENT.IDLGNS LEFT JOIN EXP ON LGNEXPCLIENT.IDEXP = EXP.IDEXP AND LGNEXPCLIENT.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT WHERE EXP.IDCMDCLIENT = " & Me.IDCmdClient & " AND ISNULL(LGNS.DISCREPANCY, 0) <> 1 AND LGNS.SELECTION = 1) AS QTERESTANTE FROM LGNCMDCLIENT LEFT JOIN UOMPN ON LGNCMDCLIENT.IDUOMV = UOMPN.IDUOM AND LGNCMDCLIENT.IDREF = UOMPN.IDREF WHERE LGNCMDCLIENT.IDCMDCLIENT = " & IDCmdClient & " AND LGNCMDCLIENT.SELECTION = 1")

        ' With no requisition lines at all, the loop never runs and the requisition counts as
        ' fully shipped.
        EnCoursExpedition = True
        For i = 0 To ds.Tables(0).Rows.Count - 1
            ' A single line with something left is enough to make the requisition partially
            ' shipped.
            If Converter.ConvertDBNull(ds.Tables(0).Rows(i).Item("QTERESTANTE"), 0) > 0 Then
                EnCoursExpedition = False
                Exit For
            End If
        Next i

        If EnCoursExpedition = True Then
            'Requisition intégralement expediée
            CRequisition.SQL_SetStatus(Me.IDCmdClient, Constantes.Statut.Requisition.ClôturéeSoldée, dbAccess)
        ElseIf ModeSuppression = False Then
            'Requisition partiellement expediee
            CRequisition.SQL_SetStatus(Me.IDCmdClient, Constantes.Statut.Requisition.EnCoursExpedition, dbAccess)
        ElseIf ModeSuppression = True Then
            'On recherche l'existente de lignes de commande pour remettre le statut a jour
            If Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT COUNT(IDEXP) FROM EXP WHERE IDCMDCLIENT = " & Me.IDCmdClient), CInt(0)) > 0 Then
                'Requisition passée en mode "En cours d'expedition"
                dbAccess.executeRequeteAction("UPDATE CMDCLIENT SET IDSTATUT = 15 WHERE IDCMDCLIENT = " & Me.IDCmdClient)
            Else
                'Requisition repassee en attente d'expedition
                dbAccess.executeRequeteAction("UPDATE CMDCLIENT SET IDSTATUT = 14 WHERE IDCMDCLIENT = " & Me.IDCmdClient)
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Returns the stock that can be shipped for one part at one site: a "Details" table of stock
    ''' lines with an available quantity, plus certifications and depots tied to details through the
    ''' DepotDetail relation.
    ''' </summary>
    Public Function getStock(ByVal IDSite As Integer, ByVal IDPN As Integer, ByVal Spread As String, ByVal IDUser As Integer) As DataSet
        Dim Resultat As DataTable
        Dim SelectString As String

        ' Shared FROM clause, reused by the filtered listing and by the subquery below.
        SelectString = "FROM detailstockparlgne left join lgnedispo on lgnedispo.idlgne = detailstockparlgne.idlgne LEFT JOIN REF ON detailstockparlgne.IDREF = REF.IDREF " & _
        "LEFT JOIN ES ON detailstockparlgne.IDLGNE = ES.IDLGNE LEFT JOIN LGNS ON ES.IDLGNS = LGNS.IDLGNS " & _
        "LEFT JOIN RESESTOCK ON detailstockparlgne.IDLGNE = RESESTOCK.IDLGNE LEFT JOIN UOM ON detailstockparlgne.IDUOM = UOM.IDUOM " & _
        "LEFT JOIN UOMPN on detailstockparlgne.iduom = UOMPN.IDUOM and detailstockparlgne.IDREF = UOMPN.IDREF " & _
        "LEFT JOIN TIERS AS DEPOT ON detailstockparlgne.IDDEPOT = DEPOT.IDTIERS LEFT JOIN COND ON detailstockparlgne.IDCOND = COND.IDCOND " & _
        "LEFT JOIN DEVISE ON detailstockparlgne.IDDEVISE = DEVISE.IDDEVISE LEFT JOIN RECE ON detailstockparlgne.IDRECE = RECE.IDRECE " & _
        "LEFT JOIN LGNCMDFOUR ON detailstockparlgne.IDLGNCMDFOUR = LGNCMDFOUR.IDLGNCMDFOUR LEFT JOIN CMDFOUR ON LGNCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR " & _
        "LEFT JOIN TIERS AS FOUR ON CMDFOUR.IDFOUR = FOUR.IDTIERS"

        Tool.setAccesBD(dbAccess)
        ' Tool builds the listing from the grid settings, keeping only items received at the site,
        ' for this part, with an available base quantity above zero.
        Resultat = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "detailstockparlgne.IDLGNE, detailstockparlgne.IDREF, detailstockparlgne.IDDEPOT, detailstockparlgne.DISCREPANCY", SelectString, Nothing, "WHERE RECE.IDSITE = " & IDSite & " and isnull(lgnedispo.qtedispouombase,0) > 0 and detailstockparlgne.IDREF = " & CStr(IDPN), True, True, "", "GROUP BY detailstockparlgne.IDLGNE, lgnedispo.qtedispouombase, detailstockparlgne.QTEUOMBASE, detailstockparlgne.IDREF, detailstockparlgne.QTE, detailstockparlgne.SELECTION, UOM.LIBELLE, detailstockparlgne.PRIX, DEVISE.LIBELLE,uompn.valeur")).Tables(0).Copy
        Resultat.TableName = "Details"

        Dim Requete As New System.Text.StringBuilder
        ' Subquery of every stock line of the part at the site, without the availability filter,
        ' used to select certifications and depots.
        Requete.Append("SELECT detailstockparlgne.IDLGNE ").Append(SelectString.ToString).Append(" WHERE RECE.IDSITE = " & IDSite & " AND detailstockparlgne.IDREF = " & IDPN & " GROUP BY detailstockparlgne.IDLGNE, detailstockparlgne.IDREF, detailstockparlgne.QTEUOMBASE, detailstockparlgne.QTE, detailstockparlgne.SELECTION, UOM.LIBELLE, detailstockparlgne.PRIX, DEVISE.LIBELLE ")

        Dim dtsCertifications, dtsDepots As DataTable
        Dim dtsListStock As New DataSet
        If Resultat.Rows.Count > 0 Then
            dtsCertifications = Me.dbAccess.executeRequeteSelect("SELECT detailstockparlgne.IDLGNE, CERTIFICATION.IDCERTIFICATION, CERTIFICATION.LIBELLE, CERTIF_LGNE.FICHIER FROM detailstockparlgne INNER JOIN CERTIF_LGNE ON detailstockparlgne.IDLGNE = CERTIF_LGNE.IDDOCPARENT LEFT JOIN CERTIFICATION ON CERTIF_LGNE.IDCERTIF = CERTIFICATION.IDCERTIFICATION WHERE detailstockparlgne.IDLGNE IN (" & Requete.ToString & ")").Tables(0).Copy
            dtsCertifications.TableName = "Certifications"
            dtsDepots = Me.dbAccess.executeRequeteSelect("SELECT DISTINCT TIERS.IDTIERS AS IDDEPOT, TIERS.CODE + ' ' + TIERS.NOM AS DEPOT FROM detailstockparlgne INNER JOIN TIERS ON detailstockparlgne.IDDEPOT = TIERS.IDTIERS WHERE detailstockparlgne.IDLGNE IN (" & Requete.ToString & ")").Tables(0).Copy
            dtsDepots.TableName = "Depots"
            dtsListStock.Tables.Add(dtsDepots)
            dtsListStock.Tables.Add(Resultat)
            dtsListStock.Tables.Add(dtsCertifications)
            ' The relation requires every depot in Details to appear in Depots. That holds because
            ' the depot query covers a superset of the listed stock lines.
            dtsListStock.Relations.Add("DepotDetail", dtsDepots.Columns("IDDEPOT"), Resultat.Columns("IDDEPOT"))
        Else
            ' With no available stock, only the empty Details table is returned.
            dtsListStock.Tables.Add(Resultat)
        End If


        Return dtsListStock


    End Function


    'Methode a appeler lorsque l'i veut crer une facture partielle automatique a partir d'une Expedtion d'un delivery note
    'Les pren compte sont récupérés dans la table Expclient
    Public Function GenerateInvoice(ByVal IDUser As Integer) As Integer
        Dim DTSInfosFacture As DataSet
        Dim FlagBanque As Boolean
        Dim Facture As CCustomerInvoice
        Dim DocType As CDocType
        Dim StrTmp As String
        Dim IDSiteFacture As Integer
        Dim FlagPRSSDocNumber As Boolean
        Dim SiteFacture As Third.CSite
        Dim RowSelectTemp As DataRow
        Dim FlagIsInvoiceIntersite As Boolean

        ' Header and lines are read fresh from the database before any decision is taken.
        getGeneralInfos("DELIVERY_PN", IDUser)

        'Factures intersites ==> IDCmdClient > 0.
        'Factures client classique ==> IDCmdClient  idrep  idexc = 0 mais l'un des 3 > 0.
        If Me.IDCmdClient = 0 And Me.m_idRep_CmdClient = 0 And Me.m_idExc_CmdClient = 0 Then
            ' With no customer-side link, -1 signals a repair supplier order, -2 a supplier
            ' exchange, and 0 neither.
            If Me.m_idRep_CmdFour > 0 Then
                Return -1
            ElseIf Me.m_idExc_CmdFour > 0 Then
                Return -2
            Else
                Return 0
            End If
        End If

        'Choix du classique ou intersite
        If Me.IDCmdClient <> 0 Then FlagIsInvoiceIntersite = True
        'cas facture de reparation
        If Me.m_idRep_CmdClient <> 0 Then FlagIsInvoiceIntersite = False
        'cas facture génerée sur un echange
        If Me.m_idExc_CmdClient <> 0 Then FlagIsInvoiceIntersite = False

        ' Document type 0 is intersite (requisition), 1 is repair and 2 is exchange. An exchange
        ' link overrides a repair link, and either one overrides the requisition.
        Facture = New CCustomerInvoice

        If FlagIsInvoiceIntersite Then
            Facture.idTypeDoc = 0
        Else
            If Me.m_idRep_CmdClient > 0 Then Facture.idTypeDoc = 1
            If Me.m_idExc_CmdClient > 0 Then Facture.idTypeDoc = 2
        End If

        ' The invoice starts now and falls due 30 days later.
        Facture.DateDebutEcheance = Now
        Facture.DateEcheance = Now.AddDays(30)
        Facture.DateCaptured = Now
        Facture.IDSite = Me.IDSite
        IDSiteFacture = Facture.IDSite

        'cas spe SOLLAZA dans les tables pour facturer au prix de revient
        FlagPRSSDocNumber = CBool(Me.dbAccess.executeRequeteSelectUnique("select valeur from const where nom = 'SOLLAZA_Distribution'") = 2)
        ' When the SOLLAZA_Distribution constant is 2, the invoice is issued by site 1. That site
        ' then drives the format and bank below.
        If FlagPRSSDocNumber Then Facture.IDSite = 1


        ' If the user is not found, the default 0 becomes the text "0".
        Facture.Operateur = CStr(Me.Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT UTILISATEUR.PRENOM + "" "" + UTILISATEUR.NOM FROM UTILISATEUR WHERE IDUTILISATEUR = " & IDUser), 0))
        Facture.InfosStatut.IDStatut = Constantes.Statut.Facture.EnCours




        If FlagIsInvoiceIntersite Then
            DTSInfosFacture = Me.dbAccess.executeRequeteSelect("SELECT IDCLIENT, IDDEVISE, IDMODEPAIEMENT, IDDELAISPAIEMENT, IDTVA FROM CMDCLIENT WHERE IDCMDCLIENT = " & Me.IDCmdClient)
        Else
            If Facture.idTypeDoc = 1 Then
                DTSInfosFacture = Me.dbAccess.executeRequeteSelect("SELECT IDCLIENT, IDDEVISE, IDMODEPAIEMENT, IDDELAISPAIEMENT, IDTVA FROM rep_CMDCLIENT WHERE ID = " & Me.m_idRep_CmdClient)
            End If
            If Facture.idTypeDoc = 2 Then
                DTSInfosFacture = Me.dbAccess.executeRequeteSelect("SELECT IDTIERS_CUSTOMER as IDCLIENT, IDCURRENCY as IDDEVISE, IDMODEPAIEMENT, IDDELAISPAIEMENT, IDTVA FROM exc_CMDCLIENT WHERE ID = " & Me.m_idExc_CmdClient)
            End If
        End If

        ' Customer and currency come from the source document. The source document must return a
        ' row.
        Facture.IDTiers = CInt(DTSInfosFacture.Tables(0).Rows(0).Item("IDCLIENT"))
        Facture.IDDevise = CInt(DTSInfosFacture.Tables(0).Rows(0).Item("IDDEVISE"))

        ' Payment mode, payment delay and VAT are then read from the customer's own record rather
        ' than from the source document.
        DTSInfosFacture = Me.dbAccess.executeRequeteSelect("SELECT IDTVA, IDMODEPAIEMENT, IDDELAISPAIEMENT FROM TIERS WHERE IDTIERS = " & Facture.IDTiers)
        Facture.IDModePaiement = CInt(DTSInfosFacture.Tables(0).Rows(0).Item("IDMODEPAIEMENT"))
        Facture.IDDelaisPaiement = CInt(DTSInfosFacture.Tables(0).Rows(0).Item("IDDELAISPAIEMENT"))
        Facture.IDTVA = CInt(DTSInfosFacture.Tables(0).Rows(0).Item("IDTVA"))


        'Numéro de TVA

        DTSInfosFacture = Me.dbAccess.executeRequeteSelect("SELECT isnull(NRTVA, '') as nrtva FROM INFOSCLIENT WHERE IDTIERS = " & Facture.IDTiers)

        ' The customer must have an INFOSCLIENT row. A null VAT number becomes an empty string in
        ' the query itself.
        Facture.NRTVA = CStr(DTSInfosFacture.Tables(0).Rows(0).Item("NRTVA"))

        ' Takes the default format of the issuing site for customer invoices, or a typeless order
        ' format. With none, the format id is 0.
        Facture.IDFormat = CInt(Me.Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT FORMAT.IDFORMAT FROM FORMAT LEFT JOIN SOUSTYPEDOC ON FORMAT.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC LEFT JOIN TYPEDOC ON FORMAT.IDTYPEDOC = TYPEDOC.IDTYPEDOC WHERE IDSITE = " & Facture.IDSite & " AND DEFAUT = 1 AND (SOUSTYPEDOC.LIBELLE = 'BD_CustomerInvoice' OR (FORMAT.IDSOUSTYPEDOC = -1 AND TYPEDOC.LIBELLE = 'BD_Order'))"), CInt(0)))

        DocType = New CDocType
        DocType.setDBAccess(Me.dbAccess)
        ' The invoice number is drawn from that format's counter.
        Facture.Numero = DocType.getNextDocNumber((Facture.IDFormat), False)


        'Recuperation des informations
        Dim infosDis As CCustomerInvoice.sCompensationInfos = getDefautCompensationInfos(IDExpedition)
        Facture.IsDistributor = infosDis.isDistributor
        Facture.CoeffInvoice = infosDis.coeffInvoice
        Facture.optionCalculInvoice = CType(infosDis.optionCalculInvoice, eOptionCalculInvoice)

        SiteFacture = New Third.CSite

        ' The bank details come from the same site that issues the invoice.
        If FlagPRSSDocNumber Then
            SiteFacture.IDTiers = 1
        Else
            SiteFacture.IDTiers = Me.IDSite
        End If

        SiteFacture.setAccesBD(dbAccess)
        Facture.BankInfos = SiteFacture.getBankAndAccount

        ' Non-default banks are dropped. AcceptChanges then removes them from the table, so row 0
        ' is the default bank.
        For Each RowSelectTemp In Facture.BankInfos.Bank.TBL_BANK.Select("DEFAUT = 0")
            RowSelectTemp.Delete()
        Next RowSelectTemp
        Facture.BankInfos.Bank.AcceptChanges()

        FlagBanque = False

        If Facture.BankInfos.Bank.TBL_BANK.Rows.Count > 0 Then
            ' If the default bank has exactly one account in the invoice currency, every other
            ' account is removed, leaving that one.
            If Facture.BankInfos.Account.TBL_BANK_ACCOUNT.Select("IDBANK = " & CType(Facture.BankInfos.Bank.TBL_BANK.Rows(0), DTS_Bank.TBL_BANKRow).ID & " AND IDDEVISE = " & Facture.IDDevise).Length = 1 Then
                StrTmp = "IDBANK <> " & CType(Facture.BankInfos.Bank.TBL_BANK.Rows(0), DTS_Bank.TBL_BANKRow).ID

                StrTmp = StrTmp & " OR IDDEVISE IS NULL OR IDDEVISE <> " & Facture.IDDevise
                For Each RowSelectTemp In Facture.BankInfos.Account.TBL_BANK_ACCOUNT.Select(StrTmp)
                    RowSelectTemp.Delete()
                Next RowSelectTemp

                FlagBanque = True
            End If

            ' Otherwise only the default bank's accounts flagged as default are kept.
            If FlagBanque = False Then
                If Facture.BankInfos.Bank.TBL_BANK.Rows.Count > 0 Then
                    StrTmp = "IDBANK <> " & CType(Facture.BankInfos.Bank.TBL_BANK.Rows(0), DTS_Bank.TBL_BANKRow).ID
                    StrTmp = StrTmp & " OR DEFAUT = 0"
                    For Each RowSelectTemp In Facture.BankInfos.Account.TBL_BANK_ACCOUNT.Select(StrTmp)
                        RowSelectTemp.Delete()
                    Next RowSelectTemp
                End If
            End If
        End If

        Facture.BankInfos.Bank.AcceptChanges()
        Facture.BankInfos.Account.AcceptChanges()
        ' After pruning, the remaining bank and account for the invoice currency are picked as the
        ' selected values.
        Facture.BankInfos.SelectDefaultValues(Facture.IDDevise)

        Facture.setAccesBD(Me.dbAccess)

        ' Invoice lines are loaded by document type: requisition lines, repair requisition lines
        ' or exchange lines, each limited to this shipment.
        If FlagIsInvoiceIntersite Then
            Facture.getInfosLignesCmd(Me.IDCmdClient, Me.IDExpedition, "DELIVERY_PN", IDUser)
        ElseIf Facture.idTypeDoc = 1 Then
            Facture.getInfosLignesRRQ(Me.m_idRep_CmdClient, Me.IDExpedition)
        ElseIf Facture.idTypeDoc = 2 Then
            Facture.getInfosLignesEXC(Me.m_idExc_CmdClient, IDExpedition)
        End If

        ' A single order reference is stored, carrying all three possible source ids.
        ReDim Facture.m_InfosCommandes(0)
        Dim SCmde As New SCommande
        SCmde.idCommande = Me.IDCmdClient
        SCmde.idRep_CmdClient = Me.m_idRep_CmdClient
        SCmde.idExc_CmdClient = Me.m_idExc_CmdClient

        Facture.m_InfosCommandes(0) = SCmde

        ' Saving assigns IDFacture, which is returned.
        Facture.save(IDUser, False)

        Return Facture.IDFacture


    End Function

    ''' <summary>
    ''' Returns the compensation settings for the shipment's site. When no rate exists between that
    ''' site and the depot, it falls back to not-distributor, rate 0 and mode 1. The site must have
    ''' an INFOSSITE row.
    ''' </summary>
    Public Function getDefautCompensationInfos(ByVal idExp As Integer) As CCustomerInvoice.sCompensationInfos

        Dim idTiersDepot As Integer

        'Calcul du destockeur
        Dim req As String = "select top 1 lgne.iddepot from exp left join lgnexpclient on lgnexpclient.idexp = exp.idexp left join es on es.idlgns = lgnexpclient.idlgns left join lgne on lgne.idlgne = es.idlgne where exp.idexp = " & idExp
        ' Picks the depot of one stock item behind the shipment's lines.
        idTiersDepot = CInt(Me.dbAccess.executeRequeteSelectUnique(req))


        req = "select isnull(isdistributor,0) as isdistributor, isnull(c.taux,0) as taux, isnull(c.idmodecompensation, 1) as idmodecompensation from infossite left join compensationrate c on c.idtiers_distributor = infossite.idtiers and c.idtiers_depot = " & idTiersDepot & " where idtiers = " & Me.dbAccess.executeRequeteSelectUnique("select idsite from exp where idexp = " & idExp)

        Dim dts As DataSet = Me.dbAccess.executeRequeteSelect(req)

        ' Fields are assigned through the function name, so the structure is returned without an
        ' explicit Return.
        getDefautCompensationInfos.isDistributor = CBool(dts.Tables(0).Rows(0).Item(0))
        getDefautCompensationInfos.coeffInvoice = CDec(dts.Tables(0).Rows(0).Item(1))
        getDefautCompensationInfos.optionCalculInvoice = CType(dts.Tables(0).Rows(0).Item(2), eModeCompensation)


    End Function


    ''' <summary>
    ''' Applies one set of shipping details to several shipments in one statement each. At least one
    ''' id is needed, since the ids go into an IN list.
    ''' </summary>
    Public Sub ChangeShippingDetails(ByVal idDelivery() As Integer, ByVal Awb As String, ByVal OptionDate As DateTime, ByVal DocExport As String, ByVal DateExport As DateTime, ByVal idUser As Integer, ByVal DeliveryOpt As Integer, ByVal readyToShipDate As DateTime)
        Dim idDeliverylst As String
        Dim RequestString As String
        Dim deliveryOption = DirectCast(DeliveryOpt, TalvoVia.Constantes.Divers.DeliveryOption)

        ' For example, ids 3, 8 and 9 give "3,8,9".
        For i As Integer = 0 To idDelivery.GetUpperBound(0)
            If idDeliverylst <> "" Then
                idDeliverylst = idDeliverylst & ","
            End If
            idDeliverylst = idDeliverylst & idDelivery(i).ToString
        Next i

        'Ready to ship date
        If readyToShipDate <> New Date Then
            RequestString = "update [exp] set datereadytoship = '" & readyToShipDate & "' WHERE IDEXP IN (" & idDeliverylst & ")"
            Me.dbAccess.executeRequeteAction(RequestString)
        End If

        'AWB date
        If Awb <> "" Then
            ' With an AWB, shipments without a ready-to-ship date take OptionDate.
            RequestString = "update [exp] set datereadytoship = '" & OptionDate & "' WHERE IDEXP IN (" & idDeliverylst & ") and datereadytoship is null"
            Me.dbAccess.executeRequeteAction(RequestString)
        End If


        ' Each delivery option applies only when an AWB is supplied. It sets the matching flag,
        ' clears the others it lists, and stamps OptionDate on the matching date column.
        If deliveryOption = Constantes.Divers.DeliveryOption.Shipped And Awb <> "" Then
            RequestString = "UPDATE [EXP] SET AWB=""" & TexteSQL(Awb) & """, FLAGSHIPPED=1, FLAGHANDDELIVERED=0, [USER]=" & idUser & ", [DATE]=""" & Now & """ WHERE IDEXP IN (" & idDeliverylst & ")"

            Me.dbAccess.executeRequeteAction(RequestString)

            RequestString = "UPDATE [EXP] SET DATESHIPPED=""" & OptionDate & """,[USER]=" & idUser & ", [DATE]=""" & Now & """ WHERE IDEXP IN (" & idDeliverylst & ")"

            Me.dbAccess.executeRequeteAction(RequestString)
        Else
            If deliveryOption = Constantes.Divers.DeliveryOption.HandDelivered And Awb <> "" Then
                RequestString = "UPDATE [EXP] SET AWB=""" & TexteSQL(Awb) & """, FLAGHANDDELIVERED=1, FLAGSHIPPED=0, FLAGCOLLECTEDBYFA=0, DATEHANDDELIVERED=""" & OptionDate & """, [USER]=" & idUser & ", [DATE]=""" & Now & """ WHERE IDEXP IN (" & idDeliverylst & ")"

                Me.dbAccess.executeRequeteAction(RequestString)

            Else
                If deliveryOption = Constantes.Divers.DeliveryOption.Collected And Awb <> "" Then
                    RequestString = "UPDATE [EXP] SET AWB=""" & TexteSQL(Awb) & """, FLAGHANDDELIVERED=0, FLAGSHIPPED=0, FLAGCOLLECTEDBYFA=1, DATECOLLECTEDBYFA=""" & OptionDate & """, [USER]=" & idUser & ", [DATE]=""" & Now & """ WHERE IDEXP IN (" & idDeliverylst & ")"

                    Me.dbAccess.executeRequeteAction(RequestString)

                End If
            End If

        End If

        ' The export document and its date are updated together, only when a document reference is
        ' given.
        If DocExport <> "" Then
            RequestString = "UPDATE [EXP] SET EX1EUR1=""" & TexteSQL(DocExport) & """,[USER]=" & idUser & ", [DATE]=""" & Now & """ WHERE IDEXP IN (" & idDeliverylst & ")"

            Me.dbAccess.executeRequeteAction(RequestString)

            RequestString = "UPDATE [EXP] SET DATEDOCDOUANE=""" & DateExport & """,[USER]=" & idUser & ", [DATE]=""" & Now & """ WHERE IDEXP IN (" & idDeliverylst & ")"

            Me.dbAccess.executeRequeteAction(RequestString)


        End If


    End Sub

    ''' <summary>
    ''' Copies the receipt header into this shipment for an automatic dropship delivery. It takes
    ''' the requisition from its number, copies shipping flags from Expedition when given, and
    ''' either draws a new shipment number or keeps the stored one.
    ''' </summary>
    Private Sub CreateGeneralInfosFromRF(ByVal Reception As CReceipt, ByVal NumDocRequisition As String, Optional ByVal Expedition As CDelivery = Nothing, Optional ByVal FlagPlusReqDansExp As Boolean = False)

        'Recuperation du ID de la requisition client
        Dim IDCliLink As Integer = CRequisition.GetIDFromNumdoc(NumDocRequisition, Me.dbAccess)

        Me.DateExpedition = Reception.DateReception
        Me.DateDocDouane = Reception.DateDocDouane
        Me.EX1EUR1 = Reception.IM4IM5
        Me.IDCmdClient = IDCliLink
        Me.IDTypeSortie = 1
        Me.IDTransitaire = Reception.IDTransitaire

        ' Without an Expedition, the AWB and shipping flags keep their current values.
        If Expedition IsNot Nothing Then
            Me.AWB = Expedition.AWB
            Me.m_flagShipped = Expedition.m_flagShipped
            Me.m_DateShipped = Expedition.m_DateShipped
            Me.m_flagCollectedByFA = Expedition.m_flagCollectedByFA
            Me.m_DateCollectedByFA = Expedition.m_DateCollectedByFA
            Me.m_flagHandDelivered = Expedition.m_flagHandDelivered
            Me.m_DateHandDelivered = Expedition.m_DateHandDelivered
        End If

        Me.IDSite = Reception.IDSite

        'numero de doc si nouvelle exp ou ajout d'une ligne avec requisition differente
        If Me.IDExpedition = 0 Or FlagPlusReqDansExp Then

            Dim docType As New CDocType
            docType.setDBAccess(Me.dbAccess)
            Dim query As DataSet = docType.getFormatSubTypeDoc("ORD", "BD_Delivery", Me.IDSite)

            ' Exactly one delivery format must be configured for the site; anything else throws.
            If query.Tables.Count <> 1 OrElse query.Tables(0).Rows.Count <> 1 Then
                Throw New Exception(ControlChars.Cr & "++++++++++++++++++++" & ControlChars.Cr & "Erreur dans la récupération du format dans méthode CreateGeneralInfosFromRF de la classe CDelivery:" & ControlChars.Cr & "++++++++++++++++++++")
            End If

            Dim idformat As Integer = CInt(query.Tables(0).Rows(0).Item("IDFORMAT"))
            Dim numdoc As String = docType.getNextDocNumber(idformat, False)

            Me.IDNumDoc = 0
            Me.NumeroBL = numdoc
            Me.IDFormat = idformat
        Else
            ' Otherwise the stored NUMDOC id and text are reused, so modify keeps the same number.
            Dim ds As DataSet = Me.GetNumdocInfos
            Me.IDNumDoc = CInt(ds.Tables(0).Rows(0).Item("IDNUMDOC"))
            Me.NumeroBL = CStr(ds.Tables(0).Rows(0).Item("NUMDOC"))
        End If

        ' Marking the shipment as dropship changes how lines are saved and puts its number in the
        ' generated-document list.
        Me.m_IsDropship = True
        Me.IDCriticite = Reception.IDCriticite
        Dim txtCommentaire = "***   This delivery note has been generated automatically from the receipt form " & Reception.Numero & "   *** :" & Reception.Commentaire
        Me.Commentaire = txtCommentaire

        'recopie du COCenclosed si besoin
        If Reception.m_SupplierCOCNum <> "" Then
            Me.m_COCEnclosed = Reception.m_SupplierCOCNum
        End If

    End Sub

    ''' <summary>
    ''' Appends one delivery line built from a receipt line and its requisition line. Quantity, UOM,
    ''' serial, batch, dates and location come from the receipt; price and currency come from the
    ''' requisition.
    ''' </summary>
    Private Sub CreateLineFromRFline(ByRef ligneReceipt As CLigneReceipt, ByRef ligneRequisition As CLigneRequisition)
        Dim idLine As Integer, indiceLine As Integer

        If Me.Lignes Is Nothing Then
            ReDim Me.Lignes(0)
        Else
            ReDim Preserve Me.Lignes(Me.Lignes.GetUpperBound(0) + 1)
        End If
        indiceLine = Me.Lignes.GetUpperBound(0)

        If ligneReceipt.IDPN = 0 Then Exit Sub

        Me.Lignes(indiceLine) = New CLigneDelivery

        ' A receipt line that was edited already has a shipment line, so its id is reused and save
        ' updates it. Otherwise id 0 makes save insert it.
        If ligneReceipt.m_FlagHasBeenModified Then
            idLine = ligneReceipt.GetIDLgnSFromLgnEntree()
        Else
            idLine = 0
        End If
        Me.Lignes(indiceLine).IDLigne = idLine
        Me.Lignes(indiceLine).IDLigneEntree = ligneReceipt.IDLigne
        ' The stock line received is recorded both as the source stock line and as the dropship
        ' stock line.
        Me.Lignes(indiceLine).IDLgneDropShipment = Me.Lignes(indiceLine).IDLigneEntree
        Me.Lignes(indiceLine).IDPN = ligneReceipt.IDPN
        Me.Lignes(indiceLine).Rang = ligneReceipt.Rang
        Me.Lignes(indiceLine).RangParent = 0
        Me.Lignes(indiceLine).IDLigneCmdClient = ligneRequisition.m_ID
        ' Automatic lines are always selected.
        Me.Lignes(indiceLine).Selection = True
        Me.Lignes(indiceLine).PN = ligneReceipt.PN
        Me.Lignes(indiceLine).Description = ligneReceipt.Description

        '******************************************************
        'la qte et prix unitaire proviennent de la requisition
        'la devise est celle de la demande
        Me.Lignes(indiceLine).QteExpediee = ligneReceipt.QteRecue
        Me.Lignes(indiceLine).IDUOMExpedition = ligneReceipt.IDUOMReception
        Me.Lignes(indiceLine).PrixUnitaire = ligneRequisition.PrixUnitaireVente
        Me.Lignes(indiceLine).Devise = ligneRequisition.IDDeviseVente
        '******************************************************

        Me.Lignes(indiceLine).SN = ligneReceipt.SN
        Me.Lignes(indiceLine).BN = ligneReceipt.BN
        Me.Lignes(indiceLine).DateFab = ligneReceipt.DateFab
        Me.Lignes(indiceLine).DateSortie = ligneReceipt.DateSortie
        Me.Lignes(indiceLine).DatePeremption = ligneReceipt.DatePeremption
        Me.Lignes(indiceLine).Depot = ligneReceipt.Depot
        Me.Lignes(indiceLine).Localisation = ligneReceipt.Localisation

    End Sub

    ''' <summary>
    ''' Adds to Lignes the receipt lines that belong to the requisition named by NumDocRequisition
    ''' and to IDCmdClient. Each line's requisition data is found through its supplier order line.
    ''' </summary>
    Private Sub CreateLineFromRF(ByRef Reception As CReceipt, ByVal NumDocRequisition As String, ByVal IDUser As Integer)
        'Creation des lignes 
        Dim list As System.Collections.ArrayList
        Dim DocReq As String
        Dim i, idCmdClientLigne As Integer
        Dim dtsRequisition As DataSet
        Dim ligneRequisition As CLigneRequisition
        Dim req, reqFin As String

        'pas de ligne dans .rf
        If Reception.Lignes Is Nothing Then Exit Sub

        'recuperer les numdoc de requisitions clients
        list = New System.Collections.ArrayList
        ' Distinct requisition numbers on the receipt. Only the entry equal to NumDocRequisition
        ' leads to any work.
        list = Me.GetListeNumDocRequisition(Reception)

        'pour chaque commande client
        For Each DocReq In list
            'pour chaque ligne de .rf : specifier la cmd clt sinon null exception sur la methode createlinefromrfline dans requisition
            For i = 0 To Reception.Lignes.GetUpperBound(0)
                'si la demande client = la demande qui nous interesse alors on traite la ligne sinon on passe
                If DocReq = NumDocRequisition Then
                    reqFin = "SELECT LGNCMDCLIENT.idlgncmdclient,  LGNCMDCLIENT.PRIXUNITV, LGNCMDCLIENT.IDDEVISEV FROM LGNCMDFOUR LEFT JOIN LGNCMDCLIENT ON LGNCMDCLIENT.idlgncmdclient=LGNCMDFOUR.idlgncmdclient WHERE LGNCMDFOUR.IDLGNCMDFOUR=" & Reception.Lignes(i).IDLigneCmdFour
                    dtsRequisition = Me.dbAccess.executeRequeteSelect(reqFin)

                    ' Every receipt line checked must map to exactly one requisition line;
                    ' otherwise the whole build throws.
                    If dtsRequisition.Tables.Count <> 1 OrElse dtsRequisition.Tables(0).Rows.Count <> 1 Then
                        Throw New System.Exception("Erreur à la récupération des infos lignes de commande associées à un PO dropshipment")
                    End If


                    ligneRequisition = New CLigneRequisition
                    ligneRequisition.m_ID = CInt(dtsRequisition.Tables(0).Rows(0).Item("idlgncmdclient"))
                    ligneRequisition.PrixUnitaireVente = CDec(dtsRequisition.Tables(0).Rows(0).Item("PRIXUNITV"))
                    ligneRequisition.IDDeviseVente = CInt(dtsRequisition.Tables(0).Rows(0).Item("IDDEVISEV"))

                    ' Line-to-requisition check. Only selected receipt lines of the requisition
                    ' set on this shipment are turned into delivery lines.
                    req = "select min(idcmdclient) from lgncmdclient where idlgncmdclient = " & ligneRequisition.m_ID & ""
                    idCmdClientLigne = CInt(Me.dbAccess.executeRequeteSelectUnique(req))

                    If Reception.Lignes(i).Selection AndAlso Me.IDCmdClient = idCmdClientLigne Then Me.CreateLineFromRFline(Reception.Lignes(i), ligneRequisition)


                End If

            Next i
        Next DocReq

        Return

    End Sub

    ''' <summary>
    ''' Builds and saves one automatic delivery for one requisition on the receipt. It returns
    ''' Nothing on success, or an error holding the failing result of save.
    ''' </summary>
    Private Function CreateFromRF(ByRef Reception As CReceipt, ByVal idUser As Integer, ByRef listeDocAuto As Object(), ByVal NumDocRequisition As String, Optional ByVal Expedition As CDelivery = Nothing) As RSDelivery.Erreur
        'new delivery number for each requisition connected to the same receipt
        Me.m_AutoGenerate = True
        ' True forces a new shipment number for each requisition.
        Me.CreateGeneralInfosFromRF(Reception, NumDocRequisition, Expedition, True)
        Me.CreateLineFromRF(Reception, NumDocRequisition, idUser)

        Dim erreurDN As New RSDelivery.Erreur
        ' SaveOnlyDN is False here, so save may create the matching receipt when the requisition
        ' qualifies.
        Me.IDExpedition = Me.save(idUser, listeDocAuto, False)

        If Not Me.IDExpedition > 0 Then
            erreurDN.m_id = Me.IDExpedition
            Return erreurDN
        End If

        Return Nothing

    End Function

    ''' <summary>
    ''' Creates one automatic delivery per requisition number on the receipt. The first failure
    ''' throws, and Nothing is returned when all succeed.
    ''' </summary>
    Public Function CreateFromRF(ByRef Reception As CReceipt, ByVal idUser As Integer, ByRef listeDocAuto As Object(), Optional ByVal Expedition As CDelivery = Nothing) As RSDelivery.Erreur
        Dim list As System.Collections.ArrayList = Me.GetListeNumDocRequisition(Reception)
        Dim erreurDN As New RSDelivery.Erreur

        For Each NumDocRequisition As String In list
            erreurDN = CreateFromRF(Reception, idUser, listeDocAuto, NumDocRequisition, Expedition)
            If Not erreurDN Is Nothing Then Throw New Exception("ERREUR DANS LA CREATION D'UNE DN AUTOMATIQUE")
        Next

        Return Nothing
    End Function


    ''' <summary>
    ''' Returns the distinct requisition numbers behind the receipt's stock lines, found through the
    ''' supplier order lines. A stock line without a requisition contributes 0 instead of a number.
    ''' </summary>
    Public Function GetListeNumDocRequisition(ByVal Reception As CReceipt) As ArrayList
        Dim dts As DataSet
        Dim list As New ArrayList
        Dim req As String

        req = "select distinct numdoc from lgne left join lgncmdfour on lgncmdfour.idlgncmdfour=lgne.idlgncmdfour left join lgncmdclient on lgncmdclient.idlgncmdclient=lgncmdfour.idlgncmdclient left join cmdclient on cmdclient.idcmdclient=lgncmdclient.idcmdclient where IDRECE=" & Reception.IDReception.ToString

        dts = Me.dbAccess.executeRequeteSelect(req)

        If Not dts Is Nothing Then
            For i As Integer = 0 To dts.Tables(0).Rows.Count - 1
                list.Add(Me.Converter.ConvertDBNull(dts.Tables(0).Rows(i).Item("numdoc"), 0))
            Next i
        End If

        Return list

    End Function

    ''' <summary>
    ''' Updates the automatic deliveries of a receipt. It returns False when the stored shipment is
    ''' not marked AUTOGENERATE, and otherwise Nothing, throwing on the first failure.
    ''' </summary>
    Public Function ModifyFromRF(ByRef Reception As CReceipt, ByRef listeDocAuto As Object(), ByVal idUser As Integer, Optional ByVal Expedition As CDelivery = Nothing) As Object
        Dim erreurDN As New RSReceipt.Erreur
        Dim list As System.Collections.ArrayList = Me.GetListeNumDocRequisition(Reception)
        Dim req As String
        Dim FlagAutoGenerate As Integer
        Dim docDN As String

        'check de la propriété AutoGenerate
        req = "SELECT AUTOGENERATE FROM EXP WHERE IDEXP = " & Me.IDExpedition
        FlagAutoGenerate = CInt(Me.dbAccess.executeRequeteSelectUnique(req))

        If FlagAutoGenerate = 0 Then
            Return False
        End If

        For Each docDN In list
            erreurDN = Me.ModifyFromRF(Reception, docDN, listeDocAuto, idUser, Expedition)
            If Not erreurDN Is Nothing Then Throw New Exception("ERREUR DANS LA MODIFICATION D'UNE DN AUTOMATIQUE")
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Rebuilds one automatic delivery for one requisition and saves it with modify. With False,
    ''' the shipment keeps its stored number.
    ''' </summary>
    Private Function ModifyFromRF(ByRef Reception As CReceipt, ByVal NumDocRequisition As String, ByRef listeDocAuto As Object(), ByVal idUser As Integer, Optional ByVal Expedition As CDelivery = Nothing) As RSReceipt.Erreur

        Me.CreateGeneralInfosFromRF(Reception, NumDocRequisition, Expedition, False)

        Me.m_AutoGenerate = True

        Me.CreateLineFromRF(Reception, NumDocRequisition, idUser)

        ' modify returns the key on success; a non-positive value becomes an error of type
        ' CreationDNAuto.
        Me.IDExpedition = Me.modify(idUser, listeDocAuto)

        If Not Me.IDExpedition > 0 Then
            Dim erreurDN As New RSReceipt.Erreur
            erreurDN.m_id = Me.IDExpedition
            erreurDN.m_type = RSReceipt.TypeErreur.CreationDNAuto
            Return erreurDN
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Reads the stored number id and text for this shipment. Anything other than exactly one row
    ''' throws, with the query text in the message.
    ''' </summary>
    Private Function GetNumdocInfos() As DataSet
        Dim req As String
        Dim ds As DataSet
        req = "SELECT IDNUMDOC, NUMDOC FROM [EXP] WHERE IDEXP=" & Me.IDExpedition

        ds = New DataSet
        ds = Me.dbAccess.executeRequeteSelect(req)

        If Not (ds.Tables.Count = 1 AndAlso ds.Tables(0).Rows.Count = 1) Then Throw New Exception("++++++++++++++++++++" & ControlChars.Cr & "Error in GetNumdocInfos :" & ControlChars.Cr & "REQUEST=" & req & ControlChars.Cr & "++++++++++++++++++++")

        Return ds
    End Function

    ''' <summary>
    ''' Returns True when any line of the requisition was copied from an origin line flagged as
    ''' dropshipment. The query itself yields 1 or 0.
    ''' </summary>
    Private Function IsCameFromRequisitionIntersiteWithDS() As Boolean
        'verifier si elle a ete cree depuis une requisition client intersite
        Dim req As String = "SELECT case when isnull(count(LGNCMDCLIENT.IDLGNCMDCLIENT),0)=0 then 0 else 1 end "
        req = req & "FROM LGNCMDCLIENT "
        req = req & "LEFT JOIN LGNCMDCLIENT AS LGNCMDCLIENTORIGINE ON LGNCMDCLIENTORIGINE.IDLGNCMDCLIENT=LGNCMDCLIENT.IDLGNORIGINE "
        req = req & "WHERE LGNCMDCLIENT.IDCMDCLIENT=" & IDCmdClient & " AND "
        req = req & "LGNCMDCLIENT.IDLGNORIGINE <> 0 AND LGNCMDCLIENTORIGINE.DROPSHIPMENT = 1"

        Return CBool(Me.dbAccess.executeRequeteSelectUnique(req))
    End Function


    ''' <summary>
    ''' Finds the receipt whose stock lines were created automatically from one of this shipment's
    ''' lines.
    ''' </summary>
    Private Function GetIDRFAuto() As Integer
        Dim req As String
        Dim id As Integer
        'retourne l'id d'une rf si elle est trouvé sinon retourne 0
        req = "SELECT IDRECE FROM LGNE WHERE IDLGNSAUTO in (SELECT TOP 1 IDLGNS FROM LGNEXPCLIENT WHERE IDEXP=" & Me.IDExpedition & ")"

        id = CInt(Me.dbAccess.executeRequeteSelectUnique(req))

        Return id
    End Function

    ''' <summary>
    ''' Removes the automatic receipt only when the requisition qualifies as intersite dropship.
    ''' </summary>
    Private Sub DeleteRFAuto()

        'supprimer la rf automatique liée à cette expedition
        If Me.IsCameFromRequisitionIntersiteWithDS Then
            Dim idReceipt As Integer = Me.GetIDRFAuto

            Dim Receipt As New CReceipt
            Receipt.IDReception = idReceipt
            Receipt.setAccesBD(Me.dbAccess)
            Receipt.del()
        End If

    End Sub

    ''' <summary>
    ''' Throws when a line carries a discrepancy with an operator set on a shipment tied to an
    ''' automatic receipt. Otherwise it returns silently, including when there are no lines.
    ''' </summary>
    Public Sub IsSavingPossible()
        Dim FlagHasAutoCreationDN As Boolean

        If Me.Lignes Is Nothing Then Exit Sub

        If Me.IDCmdClient <> 0 AndAlso Me.IsCameFromRequisitionIntersiteWithDS Then
            FlagHasAutoCreationDN = True
        Else
            FlagHasAutoCreationDN = False
        End If


        Me.Tool.setAccesBD(Me.dbAccess)

        For i As Integer = 0 To Me.Lignes.GetUpperBound(0)
            Me.Lignes(i).setAccesBD(Me.dbAccess)

            If Not Me.Lignes(i).InspectionList Is Nothing AndAlso Me.Lignes(i).InspectionList.Discrepancy.IDOperateurDiscrepancy <> 0 AndAlso FlagHasAutoCreationDN Then
                Throw New Exception("Les discrepancies ne sont pas autorisees sur une RF auto !!")
            End If
        Next

    End Sub

#Region "gestion reference COC en cas de recopie automatique"

    ''' <summary>
    ''' Returns the supplier COC of the receipts behind this shipment's stock lines, taking the
    ''' first row if several distinct values exist. It returns Nothing when none is found.
    ''' </summary>
    Private Function GetUniqueCOCFromListLgns(ByVal Idexp As Integer) As String
        Dim req As String
        Dim dts As DataSet

        req += "SELECT distinct rece.suppliercoc FROM rece "
        req += "LEFT JOIN lgne on lgne.idrece=rece.idrece "
        req += "LEFT JOIN es on es.idlgne=lgne.idlgne "
        req += "LEFT JOIN lgns on lgns.idlgns=es.idlgns "
        req += "LEFT JOIN lgnexpclient on lgns.idlgns=lgnexpclient.idlgns "
        req += "LEFT JOIN exp on lgnexpclient.idexp=exp.idexp "
        req += "WHERE [EXP].IDEXP=" & Idexp

        dts = Me.dbAccess.executeRequeteSelect(req)

        If dts.Tables(0).Rows.Count > 0 Then
            Return CStr(dts.Tables(0).Rows(0).Item("suppliercoc"))
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Fills the COC reference from the receipts only when the shipment has none yet. It must run
    ''' after the lines are saved, because it reads them through LGNEXPCLIENT.
    ''' </summary>
    Private Sub ModifyCOCEnclosed(ByVal idexp As Integer)
        Dim reference, req As String

        If Me.m_COCEnclosed <> "" Then
            Exit Sub
        End If

        reference = GetUniqueCOCFromListLgns(idexp)

        If Not reference Is Nothing Then
            ' This statement uses single quotes, so single quotes in the reference are doubled.
            ' The in-memory field is updated to match.
            req = "UPDATE EXP SET COCENCLOSED='" & Replace(reference, "'", "''") & "' WHERE IDEXP=" & idexp
            m_COCEnclosed = reference
            Me.dbAccess.executeRequeteAction(req)
        End If
    End Sub

#End Region

End Class
