' Models one stock receipt: header fields that mirror the RECE table, an array of receipt lines
' and an array of packages, all sharing one database access object that every helper class is
' handed through setAccesBD. The header is read from the VRECE view by getGeneralInfos, which then
' fills Lignes through getInfosLigne and adds customer details from whichever repair, exchange or
' kit work order the receipt is linked to. The getInfosLigneFrom* methods and CreateFromDN build
' new lines in memory from repair orders, exchange orders, work orders or delivery notes by
' appending to Lignes. IsSavingPossible is meant to run before SaveNew or SaveModified. Those
' write the NUMDOC and RECE rows, pass each line and package to its own class for saving, then
' recompute the purchase order status and the status of any linked repair, exchange or kit
' document. del reverses this, returning message keys when the receipt is already delivered,
' booked or invoiced.
Imports TalvoVia.RSReceipt
Imports TalvoVia.Constantes
Imports AMS.DataSetTools
Imports System.Text
Imports PeldeRex

Imports TalvoVia.KIT
<Serializable()> Public Class CReceipt
    ' ------------------------------------------------------------------------------------------
    '                       DEFINITION DES CHAMPS D'APRES TABLE GENERAL
    ' ------------------------------------------------------------------------------------------
    Public IDReception As Integer
    ''' <summary>
    ''' Public header fields each map to one RECE column: getGeneralInfos fills them from VRECE, and
    ''' SaveNew and SaveModified write them back. Integer links default to 0.
    ''' </summary>
    Public IDTransitaire As Integer
    ''' <summary>
    ''' Purchase order id. A nonzero value triggers MiseAJourStatutPO and the dropshipment checks on
    ''' save. getInfosLigneFromExcClient and getInfosLigneFromRepReq also pass this same field as
    ''' the id of the exchange or repair request they load.
    ''' </summary>
    Public IDCmdFournisseur As Integer
    Public IDCriticite As Integer
    ''' <summary>
    ''' 0 means no NUMDOC row exists yet. SaveNew, SaveModified and saveReintegration then allocate
    ''' an id and insert a NUMDOC row labelled with Numero.
    ''' </summary>
    Public IDNumDoc As Integer
    ''' <summary>
    ''' Written only into the NUMDOC row when one is created. CreateGeneralInfosFromDN sets it from
    ''' the site's receipt document format.
    ''' </summary>
    Public IDFormat As Integer
    Public IDSite As Integer
    Public IDTypeEntree As Integer
    ''' <summary>
    ''' Document number. DejaPresent compares it against other RECE rows, and it is appended to the
    ''' auto-document list when m_AutoGenerate is set.
    ''' </summary>
    Public Numero As String
    Public BL As String
    Public AWB As String
    Public IM4IM5 As String
    ''' <summary>
    ''' Read with a fallback of 0 and always written between double quotes, so an unset date is
    ''' saved as the Date default rather than null.
    ''' </summary>
    Public DateDocDouane As Date
    Public NumeroItem As Integer
    Public DateReception As Date
    Public NumCmdFournisseur As String
    Public Commentaire As String
    ''' <summary>
    ''' Grown one slot at a time with ReDim Preserve by every line builder. In EnregistreLignes, a
    ''' line with IDPN 0 is deleted, a nonzero IDLigne is modified and an IDLigne of 0 is created.
    ''' </summary>
    Public Lignes() As CLigneReceipt
    ''' <summary>
    ''' Replaced as a whole by getInfosColis. In EnregistreColis, Numero 0 deletes the package and
    ''' IDColis 0 creates it.
    ''' </summary>
    Public Colis() As CPackage
    ''' <summary>
    ''' Loaded from the DROPSHIPMENT column of VRECE. When True, getInfosLigne adds no placeholder
    ''' lines for purchase order lines that have not been received.
    ''' </summary>
    Public m_FlagDropshipment As Boolean
    Public m_SupplierCOCNum As String
    ''' <summary>
    ''' Saved as AUTOGENERATE 1 or 0 and passed to every line save. When set, SaveNew and
    ''' SaveModified append Numero to the caller's auto-document list. SaveNew overrides it
    ''' temporarily while lines are written.
    ''' </summary>
    Public m_AutoGenerate As Boolean
    ''' <summary>
    ''' The five source links below (repair request, repair order, exchange customer, exchange
    ''' supplier, kit work order) are written as null when 0. getGeneralInfos and
    ''' miseAJourStatutDocsReparation act only on the first nonzero one, in this order.
    ''' </summary>
    Public IDRep_CmdClient As Integer
    Public IDREP_CmdFour As Integer
    Public IDExc_CmdClient As Integer
    Public IDExc_CmdFour As Integer
    Public IDKit_WorkOrder As Integer
    ''' <summary>
    ''' An empty string is written as SQL null. Any other value is single-quoted after escapeSQ.
    ''' </summary>
    Public cust_suppliedMaterial As String
    ''' <summary>
    ''' The Date default (Nothing) is written as null. Any other value is written through its string
    ''' form.
    ''' </summary>
    Public DatePhysically As Date
    ''' <summary>
    ''' NonSerialized means a deserialized instance has Nothing here, because field initializers do
    ''' not run on deserialization. setAccesBD must be called before use in that case. The same
    ''' object is handed to every line, package, inspection and order helper created in this class.
    ''' </summary>
    <NonSerialized()> Private dbAccess As New AMS_DBTools.CDBAccess
    ''' <summary>
    ''' Shared helper for id allocation, filtered list queries and error messages. Each method that
    ''' uses it calls Tool.setAccesBD first, so it follows the current dbAccess.
    ''' </summary>
    Private Tool As New CTools
    Private Converter As New CConvert

    ''' <summary>
    ''' Set to True only by CreateGeneralInfosFromDNManual, marking a header built from the manual
    ''' delivery note path.
    ''' </summary>
    Public isDnManuel As Boolean = False

    ''' <summary>
    ''' Bundles everything the single-line receipt entry screen edits: the LGNE row dataset,
    ''' certifications, fees and the inspection list. The three Boolean flags tell saveReceiptEntry
    ''' which optional parts to write. Certifications are saved every time.
    ''' </summary>
    <Serializable()> Public Class CReceiptEntry
        Public idlgne As Integer
        Public general As dts_receiptEntry
        Public cert As CCert
        Public Frais() As CFrais
        ''' <summary>
        ''' When True, saveReceiptEntry rewrites the line's fees from Frais through
        ''' CLigneReceipt.EnregistreFrais.
        ''' </summary>
        Public saveFrais As Boolean = False
        Public inspectionList As CInspectionList
        ''' <summary>
        ''' When True, saveReceiptEntry rebuilds return-to-vendor lines, saves or modifies the
        ''' inspection list and rewrites the discrepancy columns of the line.
        ''' </summary>
        Public saveInspection As Boolean = False
        ''' <summary>
        ''' When True, saveReceiptEntry replaces the stock reservation for the line with the pilot
        ''' quantity from the general row and recomputes eligibility.
        ''' </summary>
        Public updateRese As Boolean = False

        ''' <summary>
        ''' The line id is fixed at construction. The other parts are filled by
        ''' getReceiptEntryResult or by the caller.
        ''' </summary>
        Public Sub New(ByVal idlgne As Integer)
            Me.idlgne = idlgne
        End Sub
    End Class


    ''' <summary>
    ''' Replaces the quality record of one discrepancy with the values of the first
    ''' TBL_GET_DISCREPANCY row, by deleting and then re-inserting it. Missing values become SQL
    ''' null literals. A closing date is kept only when a quality user is present: without a user,
    ''' the row's date is set to null in the caller's dataset as well, so the two columns can never
    ''' be written inconsistently.
    ''' </summary>
    Public Sub saveDiscrepancyEdit(ByVal dts As dts_discrepancyManager)
        Dim commentQ, datecloturequalityS, idUserQual As String
        Dim rowDiscrep As dts_discrepancyManager.TBL_GET_DISCREPANCYRow = dts.TBL_GET_DISCREPANCY.Rows(0)


        ' Deleting first keeps the table at one row per discrepancy, however many times the edit
        ' is saved.
        Dim request As String = ("delete from DISCREPANCY_QUALITY where iddiscrepancy = " & rowDiscrep.IDDISCREPANCY)
        dbAccess.executeRequeteAction(request)


        ' These three strings hold SQL text, not values: either the literal null or a ready-quoted
        ' value.
        idUserQual = "null"
        ' The Else branch clears DATECLOTUREQUAL in the row itself, so the date test just below
        ' then yields null too.
        If rowDiscrep.IsIDUSERQUALNull = False Then
            idUserQual = rowDiscrep.IDUSERQUAL
        Else : rowDiscrep.SetDATECLOTUREQUALNull()
        End If

        datecloturequalityS = "null"
        If rowDiscrep.IsDATECLOTUREQUALNull = False Then
            ' The date goes into the SQL through its default string conversion inside single
            ' quotes.
            datecloturequalityS = ("'" & rowDiscrep.DATECLOTUREQUAL & "'")
        End If

        commentQ = "null"
        If rowDiscrep.IsCOMMENTQUALNull = False Then
            ' The comment text passes through Module1.qt before being wrapped in single quotes.
            commentQ = ("'" & Module1.qt(rowDiscrep.COMMENTQUAL) & "'")
        End If

        ' The insert has no column list, so the four values must stay in the table's column order:
        ' discrepancy id, closing date, user, comment.
        request = String.Format("insert into DISCREPANCY_QUALITY values ({0}, {1}, {2}, {3})", _
                                 rowDiscrep.IDDISCREPANCY _
                                , datecloturequalityS _
                                , idUserQual _
                                , commentQ)

        dbAccess.executeRequeteAction(request)


    End Sub
    ''' <summary>
    ''' Hands the reminder table to the grid-descriptor adapter for the unpacking screen, which
    ''' writes the changed rows under idUser.
    ''' </summary>
    Public Sub saveUnpacking(ByVal idUser As Integer, ByVal dts As dts_unpacking)

        Dim dta As New CDataSetAdapter(EAllGridDescriptor.SEO_PN_RECEIPT_UNPACKING,
                                       dbAccess, CAllGridDescriptor.getInstance())

        dta.save(idUser, dts.TBL_REMINDER)

    End Sub

    ''' <summary>
    ''' Loads unpacking reminders for one site whose PO number starts with PO. The most critical
    ''' rows come first, and within the same criticality the earliest expected shipping date comes
    ''' first.
    ''' </summary>
    Public Function getUnpacking(ByVal idSite As Integer, ByVal PO As String) As dts_unpacking
        Dim dta As New CDataSetAdapter(EAllGridDescriptor.SEO_PN_RECEIPT_UNPACKING,
                                       dbAccess, CAllGridDescriptor.getInstance())
        ' escapeSQ keeps an apostrophe in PO literal, and the trailing % makes this a prefix
        ' match. For example, PO "A12" matches "A12" and "A123" but not "XA12".
        Dim dts As New dts_unpacking : dta.load(dts.TBL_REMINDER,, " idsite = " & idSite & " and PO# like '" & escapeSQ(PO) & "%' order by idcriticite desc, req_expected_shipping_date asc ")
        Return dts
    End Function

    ''' <summary>
    ''' Assembles a CReceiptEntry for one line from four sources: the LGNE row through
    ''' getReceiptEntry, certifications through CCertif_lgne, fees through a temporary
    ''' CLigneReceipt, and the inspection list named on the row. TBL_LGNE must hold at least one
    ''' row, because Rows(0) is read directly.
    ''' </summary>
    Public Function getReceiptEntryResult(ByVal idlgne As Integer) As CReceiptEntry
        Dim re As New CReceiptEntry(idlgne)

        re.general = Me.getReceiptEntry(idlgne)
        Dim cert As New CCertif_lgne(Me.dbAccess)
        re.cert = cert.load(idlgne)

        ' This CLigneReceipt exists only to load fees. Nothing else on it is filled or kept.
        Dim laff As New CLigneReceipt
        laff.IDLigne = idlgne
        laff.setAccesBD(dbAccess)
        laff.getFrais(True)
        re.Frais = laff.Frais
        Dim il As New CInspectionList()
        il.setAccesBD(dbAccess)
        ' exist is an Integer used as a flag. It ends as 1 only when IDINSPECTIONLIST is non-null
        ' and nonzero, so a null column and 0 both give an inspection list id of 0.
        Dim exist As Integer = 0 : Dim idil As Integer = 0
        Dim row As dts_receiptEntry.TBL_LGNERow = CType(re.general.TBL_LGNE.Rows(0), dts_receiptEntry.TBL_LGNERow)
        If Not row.IsIDINSPECTIONLISTNull() Then
            exist = 1
            If (row.IDINSPECTIONLIST = 0) Then
                exist = 0
            End If
        Else
            exist = 0
        End If
        If exist Then : idil = row.IDINSPECTIONLIST : End If
        il.IDInspectionList = idil
        ' getInfos runs even when the id is 0, so a line with no inspection list still gets a
        ' loaded CInspectionList object.
        il.getInfos("R"c)
        re.inspectionList = il

        Return re
    End Function

    ''' <summary>
    ''' Loads the single LGNE row of one line through the receipt entry grid descriptor, filtered on
    ''' IDLGNE.
    ''' </summary>
    Public Function getReceiptEntry(ByVal idlgne As Integer) As dts_receiptEntry
        Dim dta As New CDataSetAdapter(EAllGridDescriptor.SEO_PN_RECEIPT_ENTRY,
                                       dbAccess, CAllGridDescriptor.getInstance())
        Dim dts As New dts_receiptEntry : dta.load(dts.TBL_LGNE,, "IDLGNE = " & idlgne)
        Return dts
    End Function

    ''' <summary>
    ''' Writes a CReceiptEntry in a fixed order: the LGNE row if it changed, then certifications,
    ''' the reservation, fees and inspection. The reservation and inspection steps read c.general,
    ''' so general must be set whenever updateRese or saveInspection is True.
    ''' </summary>
    Public Sub saveReceiptEntry(ByVal idUser As Integer, ByVal c As CReceiptEntry)
        If c.general IsNot Nothing Then
            ' Only row 0's RowState is checked. An unchanged row skips the adapter save entirely.
            If c.general.TBL_LGNE.Rows(0).RowState <> DataRowState.Unchanged Then
                Dim dta As New CDataSetAdapter(EAllGridDescriptor.SEO_PN_RECEIPT_ENTRY,
                                               dbAccess, CAllGridDescriptor.getInstance())
                dta.save(idUser, c.general.TBL_LGNE)
            End If
        End If
        Dim laffr As New CCertif_lgne(Me.dbAccess)
        ' Certifications are saved on every call, whatever the three flags say.
        laffr.save(c.idlgne, c.cert, idUser)
        ' The reservation pairing this client order line with this receipt line is replaced by one
        ' row of QTERESE_PILOTERESA. If that quantity is 0 or less the old row is only deleted, so
        ' a quantity of 0 removes the reservation. Eligibility is then recomputed for the whole
        ' receipt.
        If c.updateRese Then
            Dim row As dts_receiptEntry.TBL_LGNERow = CType(c.general.TBL_LGNE.Rows(0), dts_receiptEntry.TBL_LGNERow)
            Dim request As String = "delete from resestock where idlgncmdclient = " & row.IDLGNCMDCLIENT_PILOTERESA & _
            " And idlgne = " & c.idlgne
            dbAccess.executeRequeteAction(request)
            If (row.QTERESE_PILOTERESA > 0) Then
                request = "insert into resestock (idlgncmdclient, idlgne, qteuombase) values (" & row.IDLGNCMDCLIENT_PILOTERESA & ", " & c.idlgne & ", " & row.QTERESE_PILOTERESA & ")"
                dbAccess.executeRequeteAction(request)
            End If
            CEligibilityUpdater.updateEligibilityFromIDRECE(dbAccess, row.IDRECE)
        End If

        ' Fees are written through a fresh CLigneReceipt that carries only the line id, the fee
        ' array and database access.
        If c.saveFrais Then
            Dim laffFr As New CLigneReceipt
            laffFr.IDLigne = c.idlgne
            laffFr.Frais = c.Frais
            laffFr.setAccesBD(dbAccess)
            laffFr.EnregistreFrais(idUser)
        End If

        ' Return-to-vendor outgoing lines are removed first. AjoutLigneSortieSiReturnVendor
        ' further down can then recreate them from the new inspection result without leaving
        ' duplicates.
        If c.saveInspection Then
            deleteReturnToVendor(c.idlgne)
            Dim toolInsp As New CTools
            toolInsp.setAccesBD(dbAccess)

            Dim insp As CInspectionList = c.inspectionList
            If insp IsNot Nothing Then
                ' An inspection list with id 0 has never been stored: it receives an id from
                ' getFirstID on RESULTATINSPECTIONE and is saved, while an existing one is
                ' modified in place.
                If insp.IDInspectionList = 0 Then
                    insp.IDInspectionList = toolInsp.getFirstID("RESULTATINSPECTIONE", "IDINSPECTIONLIST")
                    insp.setAccesBD(dbAccess)
                    insp.save(idUser, "R"c)
                Else
                    insp.setAccesBD(dbAccess)
                    insp.modify(idUser, "R"c)
                End If
            End If

            ' On vérifie que la discrepancy saisie 
            ' n'est pas identique à la précédente
            Dim disc As CInspectionList.SDiscrepancy = insp.Discrepancy
            ' These three values end up in the update of lgne below: the discrepancy id, the
            ' inspection list id, and a 0/1 discrepancy flag.
            Dim createReturnToVendor As Boolean = False
            Dim idDis As Integer, idil As Integer, discrep As Integer

            ' In VB, comparing a String with Nothing treats Nothing as the empty string, so the
            ' second test is True whenever a discrepancy number was entered. The Else branch is
            ' reached only for a nonzero id with an empty number.
            If insp.Discrepancy.IDDiscrepancy = 0 OrElse _
              insp.Discrepancy.Numero <> Nothing Then

                ' isnull makes a line with no discrepancy read as 0, so the deletion below is
                ' attempted only when an earlier discrepancy really exists.
                Dim oldIDDiscrepancy As Integer = CType(dbAccess.executeRequeteSelectUnique("select isnull(iddiscrepancy, 0) from lgne where idlgne = " & c.idlgne), Integer)
                If oldIDDiscrepancy > 0 Then
                    ' A discrepancy whose number was changed is dropped instead of updated,
                    ' because its old row cannot be rewritten.
                    If oldIDDiscrepancy <> 0 AndAlso oldIDDiscrepancy <> disc.IDDiscrepancy Then
                        ' Le numéro de discrepancy a été modifié et les discrepancies ne peuvent pas
                        ' être "sauvées", donc on supprime l'ancienne discrepancy
                        dbAccess.executeRequeteAction("delete from discrepancy where iddiscrepancy = " & oldIDDiscrepancy)
                    End If
                End If
                idDis = disc.IDDiscrepancy
                idil = insp.IDInspectionList
                ' getDiscrepancyState decides whether a return to vendor is required. The same
                ' answer becomes the discrepancy flag: 1 when True, 0 when False.
                createReturnToVendor = CInspectionList.getDiscrepancyState(insp)
                If createReturnToVendor Then
                    discrep = 1
                Else
                    discrep = 0
                End If
                ' A temporary line carrying the quantity, UOM, PN and inspection list from the
                ' LGNE row is built only so that AjoutLigneSortieSiReturnVendor can add the
                ' outgoing line. Selection is forced to True for that call.
                Dim rowRece As dts_receiptEntry.TBL_LGNERow = CType(c.general.TBL_LGNE.Rows(0), dts_receiptEntry.TBL_LGNERow)
                Dim line As New CLigneReceipt
                line.InspectionList = insp
                line.IDLigne = c.idlgne
                line.QteRecue = rowRece.QTE
                line.IDUOMReception = rowRece.IDUOM
                line.Selection = True
                line.IDPN = rowRece.IDREF
                line.setAccesBD(dbAccess)
                line.AjoutLigneSortieSiReturnVendor(idUser)
            Else
                ' On doit delete la discrepancy si il en existe une
                ' Car l'utilisateur a changé d'avis
                dbAccess.executeRequeteAction("delete from discrepancy where iddiscrepancy = " & disc.IDDiscrepancy)
                idDis = 0
                idil = insp.IDInspectionList
                discrep = 0
            End If

            ' discrep is 0 or 1. Integer.Parse receives its string form and yields the same
            ' number.
            Dim request As String = _
                          "update lgne set iddiscrepancy = " & idDis & _
                          ", idinspectionlist = " & idil & _
                          ", discrepancy = " & Integer.Parse(discrep) & _
                          "  where idlgne = " & c.idlgne
            dbAccess.executeRequeteAction(request)

            disc = Nothing

        End If
    End Sub

    ''' <summary>
    ''' Removes the outgoing lines linked to one receipt line through ES. The linked LGNS ids are
    ''' read before the ES rows are deleted, because once those rows are gone nothing links the
    ''' outgoing lines to the receipt line any more.
    ''' </summary>
    Private Sub deleteReturnToVendor(ByVal idlgne As Integer)
        Dim request As String = ("select idlgns from es where idlgne = " & idlgne)
        Dim ds As DataSet = dbAccess.executeRequeteSelect(request)

        request = ("delete from es where idlgne = " & idlgne)
        dbAccess.executeRequeteAction(request)

        ' Each outgoing line is deleted with its own statement. A receipt line with no ES rows
        ' deletes nothing.
        For Each row As DataRow In ds.Tables(0).Rows
            request = ("delete from lgns where idlgns = " & row.Item("idlgns"))
            dbAccess.executeRequeteAction(request)
        Next
    End Sub

    ''' <summary>
    ''' Loads the receipt list screen through the RECEIPTFORM grid descriptor. The result can be
    ''' limited to the rows in ligneFiltre or by a manual filter string, and loading uses the given
    ''' blocking mode. The adapter and dataset are both handed to CListResult.GetListResult.
    ''' </summary>
    Friend Function getListe(ByVal modeloading As eModeLoading, Optional ByVal ligneFiltre As IList(Of DataRow) = Nothing, Optional ByVal filtreManuel As String = "") As CListResult
        Dim dta As New CDataSetAdapter(EAllGridDescriptor.SEO_PN_RECEIPT_RECEIPTFORM, dbAccess, CAllGridDescriptor.getInstance, CType(1, CDataSetAdapter.ETypeFiltrage))
        dta.setBlockingMode(modeloading)
        Dim dts As New dts_listeRece : dta.load(dts.TBL_VLIST_RECE, ligneFiltre, filtreManuel)
        Return CListResult.GetListResult(dta, dts)
    End Function
    ''' <summary>
    ''' Collects the photo header for one line (serial, batch, internal number, condition label)
    ''' together with the files that CFileManager_SPM lists for the line's PN. Files attached to
    ''' this line are always kept. Files attached to other lines are kept only when withPN is True
    ''' and the file is flagged isRef. For example, with withPN False only files whose Lgne equals
    ''' idlgne remain.
    ''' </summary>
    Public Function getPhotosInfos(ByVal idlgne As Integer, ByVal withPN As Boolean) As sPicturesInfos
        Dim requete As String = ("select ref.pn, sn, bn, internalnumber as [in], cond.libelle as cond from lgne " &
                                   "left join cond on cond.idcond = lgne.idcond " &
                                   "left join ref on ref.idref = lgne.idref " &
                                   "where idlgne = " & idlgne)
        Dim ds As DataSet = dbAccess.executeRequeteSelect(requete)
        Dim result As New sPicturesInfos
        ' The line must exist, because Rows(0) is read without a count check.
        Dim row As DataRow = ds.Tables(0).Rows(0)

        result.sn = Converter.ConvertDBNull(row.Item("sn"), "")
        result.bn = Converter.ConvertDBNull(row.Item("bn"), "")
        result.in = Converter.ConvertDBNull(row.Item("in"), "")
        result.cond = Converter.ConvertDBNull(row.Item("cond"), "")
        Dim pn As String = Converter.ConvertDBNull(row.Item("pn"), "")
        row = Nothing

        Dim fm As New CFileManager_SPM
        Dim fr As List(Of CFileInfos_SPM) = fm.getFilesInfos(pn)
        result.list = fr

        ' The loop walks a ToArray copy, so removing items from result.list during the loop does
        ' not break the enumeration.
        For Each fi As CFileInfos_SPM In result.list.ToArray()
            ' Lgne is compared as text with the line id's string form.
            If fi.Lgne <> idlgne.ToString() Then
                If withPN Then
                    If fi.isRef = False Then
                        result.list.Remove(fi)
                    End If
                Else
                    result.list.Remove(fi)
                End If
            End If
        Next

        Return result
    End Function

#Region "Requetes select"
    ''' <summary>
    ''' Runs the filtered receipt list query that CTools builds over VRECE, selecting IDRECE and
    ''' AUTOGENERATE, for the given spread, user and filters.
    ''' </summary>
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Tool.setAccesBD(dbAccess)
        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, "IDRECE, AUTOGENERATE", "FROM VRECE ", Filtre, "", True, DisplayAll, "", "", "", ""))
    End Function

    ''' <summary>
    ''' IDReception must be set before the call. Header fields are filled only when VRECE returns a
    ''' row; otherwise they keep their previous values. Lines are always loaded next. Then the first
    ''' nonzero source link, in the ElseIf order below, decides which order's number, party and
    ''' criticality are copied onto every line.
    ''' </summary>
    Public Sub getGeneralInfos(ByVal Spread As String, ByVal IDUser As Integer)
        Dim dsRetour As New DataSet
        Dim strRequete As New StringBuilder

        strRequete.Append("SELECT * FROM VRECE ").Append( _
                "WHERE IDRECE= ").Append(IDReception)

        dsRetour = dbAccess.executeRequeteSelect(strRequete.ToString)
        If dsRetour.Tables(0).Rows.Count > 0 Then
            IDReception = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("IDRECE"), 0)
            IDTransitaire = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("IDTRANS"), 0)
            IDCmdFournisseur = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("IDCMDFOUR"), 0)
            IDCriticite = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("IDCRITICITE"), 0)
            IDNumDoc = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("IDNUMDOC"), 0)
            IDSite = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("IDSITE"), 0)
            IDTypeEntree = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("IDTYPEE"), 0)
            Numero = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("NUMDOC"), "")
            BL = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("NUMBL"), "")
            AWB = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("AWB"), "")
            IM4IM5 = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("IM4IM5"), "")
            ' Both receipt dates use a fallback of 0 when the column is null. DatePhysically uses
            ' Nothing, which SaveNew and SaveModified turn back into null.
            DateDocDouane = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("DATEDOCDOUANE"), 0)
            NumeroItem = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("NUMITEM"), 0)
            DateReception = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("DATERECE"), 0)
            NumCmdFournisseur = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("CMDFOUR"), "")
            Commentaire = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("COMMENTAIRE"), "")
            m_FlagDropshipment = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("DROPSHIPMENT"), False)
            m_SupplierCOCNum = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("SUPPLIERCOC"), "")
            m_AutoGenerate = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("AUTOGENERATE"), False)
            IDRep_CmdClient = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("IDREP_CMDCLIENT"), 0)
            IDREP_CmdFour = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("IDREP_CMDFOUR"), 0)
            IDExc_CmdClient = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("IDEXC_CMDCLIENT"), 0)
            IDExc_CmdFour = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("IDEXC_CMDFOUR"), 0)
            IDKit_WorkOrder = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("IDKIT_WORKORDER"), 0)
            cust_suppliedMaterial = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("CUST_SUPPLIED_MATERIAL"), "")
            DatePhysically = Converter.ConvertDBNull(dsRetour.Tables(0).Rows(0).Item("DATEPHYSICALLYRECEIVED"), Nothing)
        End If

        ' Lines are loaded after the header because getInfosLigne uses IDCmdFournisseur,
        ' IDReception and m_FlagDropshipment set above.
        getInfosLigne(Spread, IDUser)
        If IDRep_CmdClient > 0 Then
            getAdditionalLineInfosRep_CmdClient()
        ElseIf IDREP_CmdFour > 0 Then
            getAdditionalLineInfosRep_CmdFour()
        ElseIf IDExc_CmdClient > 0 Then
            getAdditionalLineInfosExc_CmdClient()
        ElseIf IDExc_CmdFour > 0 Then
            getAdditionalLineInfosExc_CmdFour()
        ElseIf IDKit_WorkOrder > 0 Then
            getAdditionalLineInfosKit_WorkOrder()
        End If

        dsRetour = Nothing

    End Sub


    ''' <summary>
    ''' Copies the order number, criticality label and party code name from one query row onto a
    ''' line. Null values become empty strings.
    ''' </summary>
    Private Sub setAdditionalLineDatas(ByRef lgne As CLigneReceipt, ByRef r As DataRow)
        Dim cvt As New CConvert
        lgne.NumeroCmdClient = cvt.ConvertDBNull(r.Item("numdoc"), "")
        lgne.PrioriteCmdClient = cvt.ConvertDBNull(r.Item("criticite"), "")
        lgne.Client = cvt.ConvertDBNull(r.Item("codename"), "")
    End Sub

    ''' <summary>
    ''' Gives every line the repair request's number, customer and criticality. The query finds the
    ''' request through the stored RECE row, not through the in-memory link field, and the same
    ''' query runs once per line. Lignes must be filled and the request must return a row, because
    ''' Rows(0) is read directly.
    ''' </summary>
    Private Sub getAdditionalLineInfosRep_CmdClient()
        Dim ds As DataSet
        For Each lgne As CLigneReceipt In Lignes
            Dim request As String = ("select rep_cmdclient.numdoc, " & _
                                           "vtiers.codename, criticite.libelle as criticite " & _
                                           "from rep_cmdclient " & _
                                           "left join vtiers on vtiers.idtiers = rep_cmdclient.idclient " & _
                                           "left join criticite on criticite.idcriticite = rep_cmdclient.idcriticite " & _
                                           "where id = (select idrep_cmdclient from rece where idrece = " & Me.IDReception & ")")
            ds = dbAccess.executeRequeteSelect(request)
            setAdditionalLineDatas(lgne, ds.Tables(0).Rows(0))
        Next
    End Sub

    ''' <summary>
    ''' Same as the repair request case, but the party is the repair shop of the repair order that
    ''' the stored RECE row points to.
    ''' </summary>
    Private Sub getAdditionalLineInfosRep_CmdFour()
        Dim ds As DataSet
        For Each lgne As CLigneReceipt In Lignes
            Dim request As String = ("select rep_cmdfour.numdoc, " & _
                                          "vtiers.codename, criticite.libelle as criticite " & _
                                          "from rep_cmdfour " & _
                                          "left join vtiers on vtiers.idtiers = rep_cmdfour.idtiers_repairshop " & _
                                          "left join criticite on criticite.idcriticite = rep_cmdfour.idcriticite " & _
                                          "where id = (select idrep_cmdfour from rece where idrece = " & Me.IDReception & ")")
            ds = dbAccess.executeRequeteSelect(request)
            setAdditionalLineDatas(lgne, ds.Tables(0).Rows(0))
        Next
    End Sub

    ''' <summary>
    ''' Same pattern for an exchange customer order. The party joined is its customer.
    ''' </summary>
    Private Sub getAdditionalLineInfosExc_CmdClient()
        Dim ds As DataSet
        For Each lgne As CLigneReceipt In Lignes
            Dim request As String = ("select exc_cmdclient.numdoc, " & _
                                          "vtiers.codename, criticite.libelle as criticite " & _
                                          "from exc_cmdclient " & _
                                          "left join vtiers on vtiers.idtiers = exc_cmdclient.idtiers_customer " & _
                                          "left join criticite on criticite.idcriticite = exc_cmdclient.idcriticite " & _
                                          "where id = (select idexc_cmdclient from rece where idrece = " & Me.IDReception & ")")
            ds = dbAccess.executeRequeteSelect(request)
            setAdditionalLineDatas(lgne, ds.Tables(0).Rows(0))
        Next
    End Sub

    ''' <summary>
    ''' Same pattern for an exchange supplier order. The party joined is its supplier.
    ''' </summary>
    Private Sub getAdditionalLineInfosExc_CmdFour()
        Dim ds As DataSet
        For Each lgne As CLigneReceipt In Lignes
            Dim request As String = ("select exc_cmdfour.numdoc, " & _
                                          "vtiers.codename, criticite.libelle as criticite " & _
                                          "from exc_cmdfour " & _
                                          "left join vtiers on vtiers.idtiers = exc_cmdfour.idtiers_four " & _
                                          "left join criticite on criticite.idcriticite = exc_cmdfour.idcriticite " & _
                                          "where id = (select idexc_cmdfour from rece where idrece = " & Me.IDReception & ")")
            ds = dbAccess.executeRequeteSelect(request)
            setAdditionalLineDatas(lgne, ds.Tables(0).Rows(0))
        Next
    End Sub


    ''' <summary>
    ''' A work order has no party or criticality here, so those two columns are selected as null and
    ''' the lines get empty strings for client and criticality.
    ''' </summary>
    Private Sub getAdditionalLineInfosKit_WorkOrder()
        Dim ds As DataSet
        For Each lgne As CLigneReceipt In Lignes
            Dim request As String = ("select kit_workorder.numdoc, " & _
                                           "null as codename, " & _
                                           "null as criticite " & _
                                           "from kit_workorder " & _
                                           "where id = (select idkit_workorder from rece where idrece = " & Me.IDReception & ")")
            ds = dbAccess.executeRequeteSelect(request)
            setAdditionalLineDatas(lgne, ds.Tables(0).Rows(0))
        Next
    End Sub


    ''' <summary>
    ''' Appends one receipt line per serial that the repair order's reservation view lists for each
    ''' order line and that has not yet been received on that line. Each line gets quantity 1, the
    ''' condition defined by the line's repair type, warranty values from the order line, and cycle
    ''' and time counters copied from the earlier incoming line of the same part. That earlier line
    ''' is found through the repair request line, then the exchange customer line, then the first id
    ''' in cmdfour.IdsLgne.
    ''' </summary>
    Public Sub getInfosLigneFromRepOrd(ByVal spread As String, ByVal iduser As Integer)
        Dim cmdfour As New CRepairCmdFour(IDREP_CmdFour)
        cmdfour.setDBAccess(dbAccess)
        cmdfour.loadGeneralInfos()
        cmdfour.loadLine()

        Dim nbLineWithoutLgne As Integer = 0
        Dim request As String = "select isnull(count(idlgne),0) from lgne where idrep_lgncmdfour in (select id from rep_lgncmdfour where iddocparent = " & cmdfour.CMD.ID & ")"

        Dim nbLgne As Integer = 0
        For Each linecmd As DTS_rep_lgncmdfour.TBL_REP_LGNCMDFOURRow In cmdfour.Ligne.TBL_REP_LGNCMDFOUR.Rows
            nbLgne += 1
            Dim cvt As New CConvert
            ' The sn not in filter leaves out serials that already have an LGNE row on this order
            ' line. For example, with serials A, B and C reserved and A already received, only B
            ' and C produce lines.
            Dim dsReseService As DataSet = dbAccess.executeRequeteSelect("select * from vrep_lgncmdfourrese where idrep_lgncmdfour = " & linecmd.ID & " and sn not in (select sn from lgne where idrep_lgncmdfour = " & linecmd.ID & ")")
            For i As Integer = 0 To dsReseService.Tables(0).Rows.Count - 1
                ' Reservation rows without IDREF produce no line.
                If Not TypeOf (dsReseService.Tables(0).Rows(i).Item("IDREF")) Is DBNull Then
                    Dim requeteLgneCmd As String
                    If Not linecmd.IsIDREP_LGNCMDCLIENTNull Then
                        requeteLgneCmd = "select sn, amdt, csn, tsn, cso, tso from lgne where idrep_lgncmdclient = (select idrep_lgncmdclient from rep_lgncmdfour where id= " & linecmd.ID & ")"
                    ElseIf Not linecmd.IsIDEXC_LGNCMDCLIENTNull Then
                        requeteLgneCmd = "select sn, amdt, csn, tsn, cso, tso from lgne where idexc_lgncmdclient = (select idexc_lgncmdclient from rep_lgncmdfour where id= " & linecmd.ID & ")"
                    ElseIf cmdfour.IdsLgne.Count <> 0 Then
                        requeteLgneCmd = "select sn, amdt, csn, tsn, cso, tso from lgne where idlgne = " & cmdfour.IdsLgne(0)
                    End If
                    Dim dsLgne As DataSet = dbAccess.executeRequeteSelect(requeteLgneCmd)

                    ' Lignes starts as Nothing on a fresh object, so the first line creates a
                    ' one-slot array and later ones extend it while keeping existing lines.
                    If Lignes Is Nothing Then
                        ReDim Lignes(0)
                    Else
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                    End If
                    Dim index As Integer = Lignes.GetUpperBound(0)
                    Lignes(index) = New CLigneReceipt

                    Dim pn As New CPN
                    pn.IDRef = linecmd.IDREF
                    pn.setAccesBD(dbAccess)
                    pn.GetGeneralInfos()

                    ' One condition id, looked up from the line's repair type, serves as both the
                    ' ordered and the received condition.
                    Dim idConditionTocheck As Integer = CType(Me.dbAccess.executeRequeteSelectUnique("select idcond from const_repairtype where id = " & linecmd.IDREPAIRTYPE), Integer)

                    With Lignes(index)
                        .idManufacturer = pn.IDFabricant
                        .IDPN = linecmd.IDREF
                        ' Rang restarts at 1 for each order line, because it comes from i, the
                        ' position in that line's reservation rows.
                        .Rang = i + 1
                        .RangParent = 0
                        .IDDevise = linecmd.IDDEVISE
                        .IDLigneCmdFour = 0
                        .Selection = False
                        .Serialise = pn.Serialise
                        .PN = pn.PN
                        .IDConditionCommande = idConditionTocheck
                        .IDConditionRecu = idConditionTocheck
                        .Description = pn.Description
                        .QteRecue = 1
                        .IDUOMReception = 1
                        .IDUOMCommande = 1
                        .QteCommandee = linecmd.QTYTOREPAIR
                        .QteRestante = 0
                        .PrixUnitaire = linecmd.PRIXUNIT
                        .SN = dsReseService.Tables(0).Rows(i).Item("SN")
                        .BN = ""
                        .DateFab = cvt.ConvertDBNull(dsReseService.Tables(0).Rows(i).Item("DATEFAB"), Nothing)
                        .DateSortie = cvt.ConvertDBNull(dsReseService.Tables(0).Rows(i).Item("DATESORTIE"), Nothing)
                        .DatePeremption = cvt.ConvertDBNull(dsReseService.Tables(0).Rows(i).Item("DATEPEREMPTION"), Nothing)
                        .IDDepot = linecmd.IDDEPOTRECE
                        .Localisation = ""
                        .Priorite = cmdfour.CMD.IDCRITICITE
                        .TypeInterchange = ""
                        .NumeroCmdClient = cmdfour.CMD.NUMDOC
                        ' Depot and client are shown as third-party code names: the receiving
                        ' depot comes from cmdfour.Line and the client is the repair shop of the
                        ' order header.
                        .Depot = CType(Me.dbAccess.executeRequeteSelectUnique("select codename from vtiers where idtiers = " & cmdfour.Line.IDDEPOTRECE), String)
                        .Client = CType(Me.dbAccess.executeRequeteSelectUnique("select codename from vtiers where idtiers = " & cmdfour.CMD.IDTIERS_REPAIRSHOP), String)
                        .PrioriteCmdClient = CType(Me.dbAccess.executeRequeteSelectUnique("select libelle from criticite where idcriticite = " & cmdfour.CMD.IDCRITICITE), String)
                        .SuiviTempsStockagePN = pn.SuiviTempsStockage
                        .SuiviPeremptionPN = pn.SuiviPeremption
                        .idRep_LgnCmdFour = linecmd.ID
                        If (linecmd.IsIDREP_LGNCMDCLIENTNull) Then
                            .idRep_LgnCmdClient = 0
                        Else
                            .idRep_LgnCmdClient = linecmd.IDREP_LGNCMDCLIENT
                        End If
                        .AMDT = ""
                        .CSN = ""
                        .TSN = ""

                        ' When an earlier incoming line is found, its AMDT, CSN and TSN are
                        ' copied. CSO and TSO are copied only for non-exchange repair types.
                        If dsLgne.Tables(0).Rows.Count > 0 Then
                            .AMDT = cvt.ConvertDBNull(dsLgne.Tables(0).Rows(0).Item("amdt"), "")
                            .CSN = cvt.ConvertDBNull(dsLgne.Tables(0).Rows(0).Item("csn"), "")
                            .TSN = cvt.ConvertDBNull(dsLgne.Tables(0).Rows(0).Item("tsn"), "")
                            If (linecmd.IDREPAIRTYPE <> Repair.ERepairCondType.Exchange) Then
                                .CSO = cvt.ConvertDBNull(dsLgne.Tables(0).Rows(0).Item("cso"), "")
                                .TSO = cvt.ConvertDBNull(dsLgne.Tables(0).Rows(0).Item("tso"), "")
                            End If
                        End If
                        ' An exchange resets the counters since overhaul to "0", whatever the
                        ' earlier line held.
                        If (linecmd.IDREPAIRTYPE = Repair.ERepairCondType.Exchange) Then
                            .CSO = "0"
                            .TSO = "0"
                        End If
                        ' Each null warranty value on the order line becomes 0.
                        If (Not linecmd.IsWARRANTY_MONTHNull) Then
                            .Warranty_Month = linecmd.WARRANTY_MONTH
                        Else
                            .Warranty_Month = 0
                        End If
                        If (Not linecmd.IsWARRANTY_HOURNull) Then
                            .Warranty_Hours = linecmd.WARRANTY_HOUR
                        Else
                            .Warranty_Hours = 0
                        End If
                        If (Not linecmd.IsWARRANTY_CYCLENull) Then
                            .Warranty_Cycles = linecmd.WARRANTY_CYCLE
                        Else
                            .Warranty_Cycles = 0
                        End If
                        ' Database access is given only after all fields are set. The loaders that
                        ' follow then fill UOM, characteristics, fees and certifications, with
                        ' certifications taken from the repair order source.
                        Lignes(index).setAccesBD(dbAccess)
                        Lignes(index).getUOM()
                        Lignes(index).getCaracteristiques(True)
                        Lignes(index).getFrais(True)
                        Lignes(index).getCertifications(CLigneReceipt.eCertifFrom.RO)
                    End With

                End If
            Next i
        Next
    End Sub

    ''' <summary>
    ''' Appends one receipt line for the line of the exchange supplier order in IDExc_CmdFour. It
    ''' has quantity 1, price 0, the expected serial when one is set, separate ordered and receiving
    ''' conditions from the order line, and counters since overhaul of "0". Certifications come from
    ''' the exchange order source.
    ''' </summary>
    Public Sub getInfosLigneFromExcOrd(ByVal spread As String, ByVal iduser As Integer)

        Dim cmdfour As New CExcFour(IDExc_CmdFour)
        cmdfour.setDBAccess(dbAccess)
        cmdfour.loadLine()

        Dim nbLgne As Integer = 0
        Dim linecmd As DTS_Exc_LgnCmdFour.TBL_EXC_LGNCMDFOURRow = cmdfour.Line
        nbLgne += 1
        Dim cvt As New CConvert

        If Lignes Is Nothing Then
            ReDim Lignes(0)
        Else
            ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
        End If
        Dim index As Integer = Lignes.GetUpperBound(0)
        Lignes(index) = New CLigneReceipt

        Dim pn As New CPN
        pn.IDRef = linecmd.IDREF
        pn.setAccesBD(dbAccess)
        pn.GetGeneralInfos()

        With Lignes(index)
            .idManufacturer = pn.IDFabricant
            .IDPN = linecmd.IDREF
            .Rang = 1
            .RangParent = 0
            .IDDevise = linecmd.IDDEVISE
            .IDLigneCmdFour = 0
            .Selection = False
            .Serialise = pn.Serialise
            .PN = pn.PN
            .IDConditionCommande = linecmd.IDCOND
            .IDConditionRecu = linecmd.IDCONDRECEIVING
            .Description = pn.Description
            .QteRecue = 1
            .IDUOMReception = 1
            .IDUOMCommande = 1
            .QteCommandee = 1
            .QteRestante = 0
            .PrixUnitaire = 0
            .SN = ""
            If (Not linecmd.IsEXPECTEDSERIALNull) Then
                .SN = linecmd.EXPECTEDSERIAL
            End If
            .BN = ""
            .IDDepot = linecmd.IDDEPOTRECE
            .Localisation = ""
            .Priorite = 0
            .TypeInterchange = ""
            ' The order line id itself goes into NumeroCmdClient. The exchange order's document
            ' number is not read here.
            .NumeroCmdClient = linecmd.ID
            .PrioriteCmdClient = 0
            .SuiviTempsStockagePN = pn.SuiviTempsStockage
            .SuiviPeremptionPN = pn.SuiviPeremption
            .idExc_LgnCmdFour = linecmd.ID
            .AMDT = ""
            .CSN = ""
            .TSN = ""
            .CSO = "0"
            .TSO = "0"
            Lignes(index).setAccesBD(dbAccess)
            Lignes(index).getUOM()
            Lignes(index).getCaracteristiques(True)
            Lignes(index).getFrais(True)
            Lignes(index).getCertifications(CLigneReceipt.eCertifFrom.EO)
        End With
    End Sub

    ''' <summary>
    ''' Splits nbKitToReceive across the work order's kits in order, giving each kit the smaller of
    ''' its own quantity and what is still left to receive, and stopping once nothing is left. For
    ''' example, 4 kits to receive over kits of 2, 3 and 5 gives quantities 2 and 2, so two lines
    ''' are made. Each line takes the serial and batch of the kit at the same position. No
    ''' certifications are loaded.
    ''' </summary>
    Public Sub getInfosLigneFromWorkOrder(ByVal nbKitToReceive As Integer, ByVal Spread As String, ByVal IDUser As Integer, Optional ByVal kits As CKITMaking_KITList = Nothing)

        Dim workorder As New CWorkOrder(IDKit_WorkOrder)
        workorder.setDBAccess(dbAccess)
        workorder.load()

        Dim pn As New CPN
        pn.IDRef = workorder.CMD.IDREF
        pn.setAccesBD(dbAccess)
        pn.GetGeneralInfos()

        ' Without an explicit kit list, the work order's kit making list for id 0 is used.
        If kits Is Nothing Then kits = workorder.getKitMaking(0)

        Dim qteList As New List(Of Decimal)
        Dim index As Integer = 0
        ' This quantity decreases as kits are consumed. When the kits run out first, the
        ' quantities sum to less than requested: for example, 10 requested over kits of 2 and 3
        ' gives 2 and 3.
        Dim qte As Integer = nbKitToReceive

        For Each kit As CKITMaking_KIT In kits
            If kit.Qte >= qte Then
                qteList.Add(qte)
                qte = 0
            Else
                qte -= kit.Qte
                qteList.Add(kit.Qte)
            End If
            index += 1
            If qte <= 0 Then Exit For
        Next

        ' index equals the number of quantities collected, so one line is built per entry of
        ' qteList.
        For i As Integer = 0 To index - 1
            If Lignes Is Nothing Then
                ReDim Lignes(0)
            Else
                ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
            End If
            Lignes(i) = New CLigneReceipt

            With Lignes(i)
                .idManufacturer = pn.IDFabricant
                .IDPN = workorder.CMD.IDREF
                ' Rang starts at 0 here, not at 1 as in the other builders.
                .Rang = i
                .RangParent = 0
                If Not workorder.CMD.IsIDDEVISENull Then
                    .IDDevise = workorder.CMD.IDDEVISE
                End If
                .IDLigneCmdFour = 0
                .Selection = False
                .Serialise = pn.Serialise
                .PN = workorder.CMD.PN
                .IDConditionCommande = workorder.CMD.IDCOND
                .IDConditionRecu = workorder.CMD.IDCOND
                .Description = pn.Description
                .QteRecue = qteList(i)
                .IDUOMReception = workorder.CMD.IDUOM
                .IDUOMCommande = workorder.CMD.IDUOM
                ' A serialised part is ordered one per line. Otherwise the ordered quantity is the
                ' whole request, and QteRestante is the whole request in both cases.
                If pn.Serialise Then
                    .QteCommandee = 1
                Else
                    .QteCommandee = nbKitToReceive
                End If
                .QteRestante = nbKitToReceive
                .PrixUnitaire = workorder.CMD.UNITPRICE
                .SN = kits.Item(i).SN
                .BN = kits.Item(i).BN
                .DateFab = Nothing
                .DateSortie = Nothing
                .DatePeremption = Nothing
                .Localisation = ""
                .Priorite = 0
                .TypeInterchange = ""
                .NumeroCmdClient = workorder.CMD.NUMDOC
                ' The work order's store is both the client and the depot, so Depot copies the
                ' code name fetched for Client.
                .Client = CType(Me.dbAccess.executeRequeteSelectUnique("select codename from vtiers where idtiers = " & workorder.CMD.IDTIERS_STORE), String)
                .PrioriteCmdClient = 0
                .SuiviTempsStockagePN = pn.SuiviTempsStockage
                .SuiviPeremptionPN = pn.SuiviPeremption
                .IDDepot = workorder.CMD.IDTIERS_STORE
                .Depot = .Client
                .AMDT = ""
                .CSN = ""
                .TSN = ""
                .CSO = ""
                .TSO = ""
                Lignes(i).setAccesBD(dbAccess)
                Lignes(i).getUOM()
                Lignes(i).getCaracteristiques(True)
                Lignes(i).getFrais(True)
            End With
        Next i

    End Sub


    ''' <summary>
    ''' Appends one line for an exchange customer order whose id is taken from IDCmdFournisseur. The
    ''' PN is the part of the first outgoing line shipped for that order line, so at least one
    ''' shipped line must exist. The line has quantity 1, price 0 and the expected serial when one
    ''' is set. Certifications come from the receipt source.
    ''' </summary>
    Public Sub getInfosLigneFromExcClient(ByVal spread As String, ByVal iduser As Integer)

        Dim cmdclient As New CExcClient(IDCmdFournisseur)
        cmdclient.setDBAccess(dbAccess)
        cmdclient.loadGeneralInfos()
        cmdclient.loadLine()

        If Lignes Is Nothing Then
            ReDim Lignes(0)
        Else
            ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
        End If

        Dim index As Integer = Lignes.GetUpperBound(0)
        Lignes(index) = New CLigneReceipt

        Dim lineCmd As DTS_Exc_LgnCmdClient.TBL_EXC_LGNCMDCLIENTRow = cmdclient.Line
        Dim ds As DataSet = dbAccess.executeRequeteSelect("select lgns.idref from lgnexpclient left join lgns on lgns.idlgns = lgnexpclient.idlgns where lgnexpclient.idexc_lgncmdclient = " & lineCmd.ID)
        Dim pn As New CPN
        pn.IDRef = CType(ds.Tables(0).Rows(0).Item("idref"), Integer)
        pn.setAccesBD(dbAccess)
        pn.GetGeneralInfos()
        With Lignes(index)
            .idManufacturer = pn.IDFabricant
            .IDPN = pn.IDRef
            .Rang = 1
            .RangParent = 0
            If Not lineCmd.IsIDDEVISEVNull Then
                .IDDevise = lineCmd.IDDEVISEV
            End If
            .IDLigneCmdFour = 0
            .Selection = False
            .Serialise = pn.Serialise
            .PN = pn.PN
            .IDConditionCommande = 11 'NEW
            .IDConditionRecu = 11 'NEW
            .Description = pn.Description
            .QteRecue = 1
            .IDUOMReception = 1
            .IDUOMCommande = 1
            .QteCommandee = 1
            .QteRestante = 0
            .PrixUnitaire = 0
            .SN = ""
            .BN = ""
            .DateFab = Nothing
            .DateSortie = Nothing
            .DatePeremption = Nothing
            .Localisation = ""
            .Priorite = 0
            .TypeInterchange = ""
            .NumeroCmdClient = cmdclient.CMD.NUMDOC
            .Client = CType(Me.dbAccess.executeRequeteSelectUnique("select codename from vtiers where idtiers = " & cmdclient.CMD.IDTIERS_CUSTOMER), String)
            .PrioriteCmdClient = 0
            .SuiviTempsStockagePN = pn.SuiviTempsStockage
            .SuiviPeremptionPN = pn.SuiviPeremption
            .idExc_LgnCmdClient = lineCmd.ID
            .AMDT = ""
            .CSN = ""
            .TSN = ""
            .CSO = ""
            .TSO = ""
            If (Not lineCmd.IsSNATTENDUNull) Then
                .SN = lineCmd.SNATTENDU
            End If
            Lignes(index).setAccesBD(dbAccess)
            Lignes(index).getUOM()
            Lignes(index).getCaracteristiques(True)
            Lignes(index).getFrais(True)
            Lignes(index).getCertifications(CLigneReceipt.eCertifFrom.RECE)
        End With
    End Sub


    ''' <summary>
    ''' Appends lines for a repair request whose id is taken from IDCmdFournisseur. First it counts
    ''' the LGNE rows already linked to any line of the request, then subtracts that count from each
    ''' line's QTYTOREPAIR. For example, a quantity of 3 with 1 line already received gives i from 0
    ''' to 1, so two new lines; a count at or above the quantity adds none. Each new line has
    ''' quantity 1 and the expected serial when set.
    ''' </summary>
    Public Sub getInfosLigneFromRepReq(ByVal Spread As String, ByVal IDUser As Integer)
        Dim cmdclient As New CRepairReq(IDCmdFournisseur)
        cmdclient.setDBAccess(dbAccess)
        cmdclient.loadGeneralInfos()
        cmdclient.loadLine()

        Dim nbLineWithoutLgne As Integer = 0
        Dim request As String = "select isnull(count(idlgne),0) from lgne where idrep_lgncmdclient in (select id from rep_lgncmdclient where iddocparent = " & cmdclient.CMD.ID & ")"
        nbLineWithoutLgne = CType(Me.dbAccess.executeRequeteSelectUnique(request), Integer)
        Dim nbLgne As Integer = 0
        For Each linecmd As DTS_rep_lgncmdclient.TBL_REP_LGNCMDCLIENTRow In cmdclient.Ligne.TBL_REP_LGNCMDCLIENT.Rows
            nbLgne += 1

            For i As Integer = 0 To linecmd.QTYTOREPAIR - 1 - nbLineWithoutLgne
                If Lignes Is Nothing Then
                    ReDim Lignes(0)
                Else
                    ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                End If
                Dim index As Integer = Lignes.GetUpperBound(0)
                Lignes(index) = New CLigneReceipt

                ' The part is reloaded for each unit, although every unit of one request line uses
                ' the same IDREF.
                Dim pn As New CPN
                pn.IDRef = linecmd.IDREF
                pn.setAccesBD(dbAccess)
                pn.GetGeneralInfos()

                With Lignes(index)
                    .idManufacturer = pn.IDFabricant
                    .IDPN = linecmd.IDREF
                    .Rang = i + 1
                    .RangParent = 0
                    If Not linecmd.IsIDDEVISEVNull Then
                        .IDDevise = linecmd.IDDEVISEV
                    End If
                    .IDLigneCmdFour = 0
                    .Selection = False
                    .Serialise = pn.Serialise
                    .PN = pn.PN
                    .IDConditionCommande = 11 'NEW
                    .IDConditionRecu = 11 'NEW
                    .Description = pn.Description
                    .QteRecue = 1
                    .IDUOMReception = 1
                    .IDUOMCommande = 1
                    .QteCommandee = 1
                    .QteRestante = 0
                    .PrixUnitaire = 0
                    .SN = ""
                    .BN = ""
                    .DateFab = Nothing
                    .DateSortie = Nothing
                    .DatePeremption = Nothing
                    .Localisation = ""
                    .Priorite = cmdclient.CMD.IDCRITICITE
                    .TypeInterchange = ""
                    .NumeroCmdClient = cmdclient.CMD.NUMDOC
                    .Client = CType(Me.dbAccess.executeRequeteSelectUnique("select codename from vtiers where idtiers = " & cmdclient.CMD.IDCLIENT), String)
                    .PrioriteCmdClient = CType(Me.dbAccess.executeRequeteSelectUnique("select libelle from criticite where idcriticite = " & cmdclient.CMD.IDCRITICITE), String)
                    .SuiviTempsStockagePN = pn.SuiviTempsStockage
                    .SuiviPeremptionPN = pn.SuiviPeremption
                    .idRep_LgnCmdClient = linecmd.ID
                    .AMDT = ""
                    .CSN = ""
                    .TSN = ""
                    .CSO = ""
                    .TSO = ""
                    If (Not linecmd.IsSNAttenduNull) Then
                        .SN = linecmd.SNAttendu
                    End If
                    Lignes(index).setAccesBD(dbAccess)
                    Lignes(index).getUOM()
                    Lignes(index).getCaracteristiques(True)
                    Lignes(index).getFrais(True)
                    Lignes(index).getCertifications(CLigneReceipt.eCertifFrom.RECE)
                End With
            Next
        Next
    End Sub


    ''' <summary>
    ''' Rebuilds Lignes from the rows CLigneReceipt.getListe returns for this purchase order and
    ''' receipt. A row whose IDRECE equals this receipt is an existing line and is loaded in full.
    ''' Any other row becomes a blank placeholder for an order line that still has quantity to
    ''' receive, unless the receipt is a dropshipment. Row order matters: an order line is skipped
    ''' only when a line for it was already taken from an earlier row.
    ''' </summary>
    Public Sub getInfosLigne(ByVal Spread As String, ByVal IDUser As Integer)

        Dim dsInfosLigne As DataSet
        Dim ligneCmd As New CLigneReceipt
        ligneCmd.setAccesBD(dbAccess)
        dsInfosLigne = ligneCmd.getListe(IDCmdFournisseur, IDReception, Spread, IDUser)

        If dsInfosLigne.Tables(0).Rows.Count > 0 Then
            ' index starts at 1 and increases for both kinds of row. Placeholders use it as their
            ' Rang, so a placeholder after two received lines gets Rang 3.
            Dim index As Integer = 1
            Dim alIDLigneCmdFour As New ArrayList
            Dim IDLigneLgne As Integer
            Dim Qte As Decimal
            Dim iLigne As Integer

            For i As Integer = 0 To dsInfosLigne.Tables(0).Rows.Count - 1
                'ligne is part of the receipt 
                'test if LgncmdFrousi.id is inside alIDLigneCmdFour is to check if we built the line or not.
                IDLigneLgne = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDLGNE"), 0)
                Qte = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("QTERESTANTEUOMBASE"), 0)
                ' The -1 fallback keeps a row with null IDRECE out of the received-line branch.
                If Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDRECE"), -1) = IDReception Then
                    'cas ou LgnCmdFour == crée dans cette ligne
                    If Lignes Is Nothing Then
                        ReDim Lignes(0)
                    Else
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                    End If
                    iLigne = Lignes.GetUpperBound(0)
                    Lignes(iLigne) = New CLigneReceipt
                    Lignes(iLigne).IDLigne = IDLigneLgne
                    Lignes(iLigne).idManufacturer = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDfabricant"), 0)

                    Lignes(iLigne).flagRece = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("RECE"), False)
                    Lignes(iLigne).IDPN = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDREFRECE"), 0)
                    Lignes(iLigne).Rang = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("RANGRECE"), 0)
                    Lignes(iLigne).RangParent = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("RANGPARENTRECE"), 0)
                    Lignes(iLigne).IDDevise = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDDEVISERECE"), 0)
                    Lignes(iLigne).IDLigneCmdFour = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDLGNCMDFOUR"), 0)
                    Lignes(iLigne).Selection = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("SELECTION"), False)
                    Lignes(iLigne).Serialise = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("SERIALISERECE"), False)
                    ' Each optional column is read only when the result carries it. A missing
                    ' column leaves the line's default value instead of throwing.
                    If dsInfosLigne.Tables(0).Columns.Contains("PNRECE") Then
                        Lignes(iLigne).PN = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("PNRECE"), "")
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("IDCONDCMD") Then
                        Lignes(iLigne).IDConditionCommande = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDCONDCMD"), 0)
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("IDCONDRECE") Then
                        Lignes(iLigne).IDConditionRecu = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDCONDRECE"), 0)
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("DESCRECE") Then
                        Lignes(iLigne).Description = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("DESCRECE"), "")
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("QTERECE") Then
                        Lignes(iLigne).QteRecue = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("QTERECE"), 0)
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("IDUOMRECE") Then
                        Lignes(iLigne).IDUOMReception = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDUOMRECE"), 0)
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("IDUOMCMD") Then
                        Lignes(iLigne).IDUOMCommande = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDUOMCMD"), 0)
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("QTECMD") Then
                        Lignes(iLigne).QteCommandee = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("QTECMD"), 0)
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("QTERESTANTE") Then
                        Lignes(iLigne).QteRestante = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("QTERESTANTE"), 0)
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("PRIXRECE") Then
                        Lignes(iLigne).PrixUnitaire = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("PRIXRECE"), 0)
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("SN") Then
                        Lignes(iLigne).SN = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("SN"), "")
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("BN") Then
                        Lignes(iLigne).BN = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("BN"), "")
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("INTERNALNUMBER") Then
                        Lignes(iLigne).InternalNumber = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("INTERNALNUMBER"), "")
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("DATEFAB") Then
                        Lignes(iLigne).DateFab = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("DATEFAB"), Nothing)
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("DATESORTIE") Then
                        Lignes(iLigne).DateSortie = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("DATESORTIE"), Nothing)
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("DATEPEREMPTION") Then
                        Lignes(iLigne).DatePeremption = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("DATEPEREMPTION"), Nothing)
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("IDDEPOT") Then
                        Lignes(iLigne).IDDepot = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDDEPOT"), 0)
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("IDLOCARECE") Then
                        Lignes(iLigne).IDLocalisation = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDLOCARECE"), 0)
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("DEPOTRECE") Then
                        Lignes(iLigne).Depot = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("DEPOTRECE"), "")
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("LOCARECE") Then
                        Lignes(iLigne).Localisation = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("LOCARECE"), "")
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("PRIORITE") Then
                        Lignes(iLigne).Priorite = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("PRIORITE"), 0)
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("TYPEINTERCHANGE") Then
                        Lignes(iLigne).TypeInterchange = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("TYPEINTERCHANGE"), "")
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("NUMDOC") Then
                        Lignes(iLigne).NumeroCmdClient = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("NUMDOC"), "")
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("CLIENT") Then
                        Lignes(iLigne).Client = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("CLIENT"), "")
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("CRITICITE") Then
                        Lignes(iLigne).PrioriteCmdClient = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("CRITICITE"), "")
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("SUIVITPSSTOCK") Then
                        Lignes(iLigne).SuiviTempsStockagePN = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("SUIVITPSSTOCK"), False)
                    End If
                    If dsInfosLigne.Tables(0).Columns.Contains("SUIVIPEREMPTION") Then
                        Lignes(iLigne).SuiviPeremptionPN = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("SUIVIPEREMPTION"), False)
                    End If
                    ' The columns from here to INTERNALNUMBER are read without a Contains check,
                    ' so the result must always include them.
                    Lignes(iLigne).AMDT = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("amdt"), "")
                    Lignes(iLigne).CSN = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("csn"), "")
                    Lignes(iLigne).TSN = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("tsn"), "")
                    Lignes(iLigne).CSO = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("cso"), "")
                    Lignes(iLigne).TSO = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("tso"), "")
                    Lignes(iLigne).idRep_LgnCmdClient = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("idRep_LgnCmdClient"), 0)
                    Lignes(iLigne).idRep_LgnCmdFour = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("idRep_LgnCmdFour"), 0)
                    Lignes(iLigne).idExc_LgnCmdClient = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("idExc_LgnCmdClient"), 0)
                    Lignes(iLigne).idExc_LgnCmdFour = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("idExc_LgnCmdFour"), 0)
                    Lignes(iLigne).Warranty_Month = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("warranty_month"), 0)
                    Lignes(iLigne).Warranty_Hours = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("warranty_hours"), 0)
                    Lignes(iLigne).Warranty_Cycles = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("warranty_cycles"), 0)
                    Lignes(iLigne).AvailableForSale = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("availableforsale"), 1)
                    Lignes(iLigne).InternalNumber = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("INTERNALNUMBER"), "")

                    ' An inspection list object is created only when the column exists and is
                    ' non-null. Otherwise InspectionList stays as the new line left it.
                    Dim exist As Boolean = dsInfosLigne.Tables(0).Columns.Contains("IDINSPECTIONLIST") AndAlso Not TypeOf (dsInfosLigne.Tables(0).Rows(i).Item("IDINSPECTIONLIST")) Is DBNull
                    If exist Then
                        Lignes(iLigne).InspectionList = New CInspectionList()
                        Lignes(iLigne).InspectionList.IDInspectionList = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDINSPECTIONLIST"), 0)
                        Lignes(iLigne).InspectionList.Discrepancy.IDDiscrepancy = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDDISCREPANCY"), "")
                        Lignes(iLigne).InspectionList.Discrepancy.Numero = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("DISCREPANCY"), "")
                    End If

                    index += 1
                    ' The loaders run with True and the receipt source, so they work from the
                    ' saved receipt line.
                    Lignes(iLigne).setAccesBD(dbAccess)
                    Lignes(iLigne).getUOM()
                    Lignes(iLigne).getCaracteristiques(True)
                    Lignes(iLigne).getFrais(True)
                    Lignes(iLigne).getCertifications(CLigneReceipt.eCertifFrom.RECE)
                    ' Recording the order line id stops later rows for the same order line from
                    ' also producing placeholders. Lines without an order line record 0.
                    alIDLigneCmdFour.Add(Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDLGNCMDFOUR"), 0)) 'On ajoute IDLigneCmdFour dans index alIDLigneCmdFour

                Else
                    ''Cas ou il reste des ligne pas touchée dans Cmd
                    If Not alIDLigneCmdFour.Contains(Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDLGNCMDFOUR"), 0)) And Qte > 0 And Me.m_FlagDropshipment = False Then
                        If Lignes Is Nothing Then
                            ReDim Lignes(0)
                        Else
                            ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                        End If
                        Dim iLigneTest As Integer = Lignes.GetUpperBound(0)
                        Lignes(iLigneTest) = New CLigneReceipt
                        Lignes(iLigneTest).idManufacturer = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDfabricant"), 0)
                        ' IDLigne holds the order line id only while the loaders below run with
                        ' False and the PO source. It is reset to 0 at the end, which
                        ' EnregistreLignes reads as a line to create.
                        Lignes(iLigneTest).IDLigne = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDLGNCMDFOUR"), 0)
                        Lignes(iLigneTest).Rang = index
                        Lignes(iLigneTest).RangParent = 0
                        Lignes(iLigneTest).QteRecue = 0
                        Lignes(iLigneTest).IDPN = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDREFCMD"), 0)
                        Lignes(iLigneTest).IDDevise = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDDEVISECMD"), 0)
                        Lignes(iLigneTest).IDLigneCmdFour = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDLGNCMDFOUR"), 0)
                        Lignes(iLigneTest).Serialise = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("SERIALISECMD"), False)
                        If dsInfosLigne.Tables(0).Columns.Contains("PNCMD") Then
                            Lignes(iLigneTest).PN = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("PNCMD"), "")
                        End If
                        If dsInfosLigne.Tables(0).Columns.Contains("IDCONDCMD") Then
                            Lignes(iLigneTest).IDConditionCommande = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDCONDCMD"), 0)
                        End If
                        If dsInfosLigne.Tables(0).Columns.Contains("IDUOMCMD") Then
                            Lignes(iLigneTest).IDUOMCommande = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDUOMCMD"), 0)
                        End If
                        If dsInfosLigne.Tables(0).Columns.Contains("IDUOMSTOCK") Then
                            ' A placeholder receives in the stock UOM and, a few lines below,
                            ' takes the ordered condition as its received condition.
                            Lignes(iLigneTest).IDUOMReception = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDUOMSTOCK"), 0)
                        End If
                        Lignes(iLigneTest).IDConditionRecu = Lignes(iLigneTest).IDConditionCommande
                        If dsInfosLigne.Tables(0).Columns.Contains("DESCCMD") Then
                            Lignes(iLigneTest).Description = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("DESCCMD"), "")
                        End If
                        If dsInfosLigne.Tables(0).Columns.Contains("QTECMD") Then
                            Lignes(iLigneTest).QteCommandee = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("QTECMD"), 0)
                        End If
                        If dsInfosLigne.Tables(0).Columns.Contains("QTERESTANTE") Then
                            Lignes(iLigneTest).QteRestante = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("QTERESTANTE"), 0)
                        End If
                        If dsInfosLigne.Tables(0).Columns.Contains("PRIXCMD") Then
                            Lignes(iLigneTest).PrixUnitaire = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("PRIXCMD"), 0)
                        End If
                        If dsInfosLigne.Tables(0).Columns.Contains("IDDEPOTRECE") Then
                            Lignes(iLigneTest).IDDepot = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDDEPOTRECE"), 0)
                        End If
                        If dsInfosLigne.Tables(0).Columns.Contains("IDLOCACMD") Then
                            Lignes(iLigneTest).IDLocalisation = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDLOCACMD"), 0)
                        End If
                        If dsInfosLigne.Tables(0).Columns.Contains("DEPOTCMD") Then
                            Lignes(iLigneTest).Depot = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("DEPOTCMD"), "")
                        End If
                        If dsInfosLigne.Tables(0).Columns.Contains("LOCACMD") Then
                            Lignes(iLigneTest).Localisation = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("LOCACMD"), "")
                        End If
                        If dsInfosLigne.Tables(0).Columns.Contains("PRIORITE") Then
                            Lignes(iLigneTest).Priorite = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("PRIORITE"), 0)
                        End If
                        If dsInfosLigne.Tables(0).Columns.Contains("TYPEINTERCHANGE") Then
                            Lignes(iLigneTest).TypeInterchange = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("TYPEINTERCHANGE"), "")
                        End If
                        If dsInfosLigne.Tables(0).Columns.Contains("NUMDOC") Then
                            Lignes(iLigneTest).NumeroCmdClient = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("NUMDOC"), "")
                        End If
                        If dsInfosLigne.Tables(0).Columns.Contains("CLIENT") Then
                            Lignes(iLigneTest).Client = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("CLIENT"), "")
                        End If
                        If dsInfosLigne.Tables(0).Columns.Contains("CRITICITE") Then
                            Lignes(iLigneTest).PrioriteCmdClient = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("CRITICITE"), "")
                        End If
                        If dsInfosLigne.Tables(0).Columns.Contains("SUIVITPSSTOCK") Then
                            Lignes(iLigneTest).SuiviTempsStockagePN = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("SUIVITPSSTOCK"), False)
                        End If
                        If dsInfosLigne.Tables(0).Columns.Contains("SUIVIPEREMPTION") Then
                            Lignes(iLigneTest).SuiviPeremptionPN = Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("SUIVIPEREMPTION"), False)
                        End If
                        Lignes(iLigneTest).AMDT = ""
                        Lignes(iLigneTest).CSN = ""
                        Lignes(iLigneTest).TSN = ""
                        Lignes(iLigneTest).CSO = ""
                        Lignes(iLigneTest).TSO = ""

                        index += 1
                        alIDLigneCmdFour.Add(Converter.ConvertDBNull(dsInfosLigne.Tables(0).Rows(i).Item("IDLGNCMDFOUR"), 0)) 'On ajoute IDLigneCmdFour dans index alIDLigneCmdFour
                        Lignes(iLigneTest).setAccesBD(dbAccess)
                        Lignes(iLigneTest).getUOM()
                        Lignes(iLigneTest).getCaracteristiques(False)
                        Lignes(iLigneTest).getFrais(False)
                        Lignes(iLigneTest).getCertifications(CLigneReceipt.eCertifFrom.PO)
                        Lignes(iLigneTest).IDLigne = 0
                    End If
                End If
            Next
        End If
        dsInfosLigne = Nothing
    End Sub

    ''' <summary>
    ''' Replaces Colis with one package per row that CPackage.getListeReception returns for this
    ''' receipt. When there are no rows, Colis is left as it was.
    ''' </summary>
    Public Sub getInfosColis(ByVal Spread As String, ByVal IDUser As Integer)
        Dim dsInfosColis As DataSet
        Dim pack As New CPackage
        pack.setAccesBD(dbAccess)
        dsInfosColis = pack.getListeReception(IDReception, Spread, IDUser)

        If dsInfosColis.Tables(0).Rows.Count > 0 Then
            ReDim Colis(dsInfosColis.Tables(0).Rows.Count - 1)
            For i As Integer = 0 To dsInfosColis.Tables(0).Rows.Count - 1
                Colis(i) = New CPackage

                Colis(i).IDColis = Converter.ConvertDBNull(dsInfosColis.Tables(0).Rows(i).Item("IDCOLIS"), 0)
                Colis(i).Longueur = Converter.ConvertDBNull(dsInfosColis.Tables(0).Rows(i).Item("LONGUEUR"), 0)
                Colis(i).Largeur = Converter.ConvertDBNull(dsInfosColis.Tables(0).Rows(i).Item("LARGEUR"), 0)
                Colis(i).Hauteur = Converter.ConvertDBNull(dsInfosColis.Tables(0).Rows(i).Item("HAUTEUR"), 0)
                Colis(i).IDUniteDimension = Converter.ConvertDBNull(dsInfosColis.Tables(0).Rows(i).Item("IDUNITEDIM"), 0)
                Colis(i).Poids = Converter.ConvertDBNull(dsInfosColis.Tables(0).Rows(i).Item("POIDS"), 0)
                Colis(i).IDUnitePoids = Converter.ConvertDBNull(dsInfosColis.Tables(0).Rows(i).Item("IDUNITEPOIDS"), 0)

                If dsInfosColis.Tables(0).Columns.Contains("PRIXTRANSPORT") Then
                    Colis(i).PrixTransporteur = Converter.ConvertDBNull(dsInfosColis.Tables(0).Rows(i).Item("PRIXTRANSPORT"), 0)
                    Colis(i).IDDevise = Converter.ConvertDBNull(dsInfosColis.Tables(0).Rows(i).Item("IDDEVISE"), 0)
                End If
                If dsInfosColis.Tables(0).Columns.Contains("NUMERO") Then
                    ' The fallback of 1 matters, because EnregistreColis deletes any package whose
                    ' Numero is 0. A null number therefore keeps the package.
                    Colis(i).Numero = Converter.ConvertDBNull(dsInfosColis.Tables(0).Rows(i).Item("NUMERO"), 1)
                End If
                If dsInfosColis.Tables(0).Columns.Contains("COMMENTAIRE") Then
                    Colis(i).Commentaire = Converter.ConvertDBNull(dsInfosColis.Tables(0).Rows(i).Item("COMMENTAIRE"), "")
                End If

            Next
        End If
        dsInfosColis = Nothing

    End Sub

    ''' <summary>
    ''' Replaces Lignes with one line per given PN id, each filled by getInfosPN for the depot. An
    ''' empty id array gives an empty Lignes array, because ReDim with an upper bound of -1 creates
    ''' zero elements.
    ''' </summary>
    Public Sub getPNInfos(ByVal IDPN() As Integer, ByVal IDDepot As Integer)
        ReDim Lignes(IDPN.GetUpperBound(0))

        For i As Integer = 0 To Lignes.GetUpperBound(0)
            Lignes(i) = New CLigneReceipt
            Lignes(i).IDPN = IDPN(i)
            Lignes(i).setAccesBD(dbAccess)
            Lignes(i).getInfosPN(IDDepot)
        Next
    End Sub


#End Region
#Region "Usage spécifique"
    ''' <summary>
    ''' Creates the receipt in this order: duplicate number check, new RECE id, NUMDOC row if
    ''' needed, RECE row, lines, packages, purchase order status and automatic delivery note, linked
    ''' document statuses, kit links and eligibility. It returns an Erreur whose m_id is the new
    ''' IDReception. When creating the delivery note fails, it returns early with type
    ''' CreationDNAuto and the delivery note's id, and the later status, kit link and eligibility
    ''' steps do not run.
    ''' </summary>
    Public Function SaveNew(ByVal IDUser As Integer, ByRef ListeDocAuto As Object(), ByVal SaveOnlyRF As Boolean, Optional ByVal Expedition As CDelivery = Nothing) As RSReceipt.Erreur
        Dim requete As StringBuilder

        ' Another RECE row with the same Numero aborts the save with DuplicateNameException before
        ' anything is written.
        If DejaPresent() Then
            Throw New DuplicateNameException
        End If

        ' calcul de l'ID de la entrée en stock
        Tool.setAccesBD(dbAccess)
        ' Any IDReception set earlier is overwritten by the id Tool.getFirstID returns.
        IDReception = Tool.getFirstID("RECE", "IDRECE")

        ' numero de document
        requete = New StringBuilder
        ' A NUMDOC row is inserted only when no document number id is set. It stores Numero as its
        ' label with the receipt subtype.
        If (IDNumDoc = 0) Then
            IDNumDoc = Tool.getFirstID("NUMDOC", "IDNUMDOC")
            requete = New StringBuilder
            requete.Append("INSERT INTO NUMDOC(IDNUMDOC, IDFORMAT, LIBELLE, [USER], DATE, idsoustypedoc) VALUES(")
            requete.Append(IDNumDoc).Append(", ")
            requete.Append(IDFormat).Append(", """)
            requete.Append(escapeDQ(Numero)).Append(""", ")
            requete.Append(IDUser).Append(", """)
            requete.Append(DateTime.Now).Append(""", " & ESousTypeDoc.BD_Receipt & ")")
            dbAccess.executeRequeteAction(requete.ToString)
        End If

        ' ListeDocAuto is ByRef: a Nothing list becomes a one-element array holding Numero, and an
        ' existing one grows by one slot.
        If m_AutoGenerate Then
            If ListeDocAuto Is Nothing Then
                ReDim ListeDocAuto(0)
            Else
                ReDim Preserve ListeDocAuto(ListeDocAuto.GetUpperBound(0) + 1)
            End If
            ListeDocAuto(ListeDocAuto.GetUpperBound(0)) = Numero
        End If


        ' ecriture de l'entree en stock
        requete = New StringBuilder
        ' The 26 columns listed here are filled by the Append calls below in the same order, so
        ' the column list and the values must be changed together.
        requete.Append("INSERT INTO RECE(IDRECE, IDTRANS, IDCMDFOUR, IDCRITICITE, IDTYPEE, IDNUMDOC, IDSITE, ")
        requete.Append("NUMDOC, DATERECE, AWB, IM4IM5, DATEDOCDOUANE, NUMITEM, NUMBL, COMMENTAIRE, SUPPLIERCOC,")
        requete.Append("IDREP_CMDCLIENT, IDREP_CMDFOUR, IDEXC_CMDCLIENT, IDEXC_CMDFOUR, IDKIT_WORKORDER, CUST_SUPPLIED_MATERIAL, DATEPHYSICALLYRECEIVED, [USER], DATE, AUTOGENERATE) VALUES(")
        requete.Append(IDReception).Append(", ")
        requete.Append(IDTransitaire).Append(", ")
        requete.Append(IDCmdFournisseur).Append(", ")
        requete.Append(IDCriticite).Append(", ")
        requete.Append(IDTypeEntree).Append(", ")
        requete.Append(IDNumDoc).Append(", ")
        requete.Append(IDSite).Append(", """)
        ' Text values are double-quoted with escapeDQ, and dates are written through their default
        ' string conversion.
        requete.Append(escapeDQ(Numero)).Append(""", """)
        requete.Append(DateReception).Append(""", """)
        requete.Append(escapeDQ(AWB)).Append(""", """)
        requete.Append(escapeDQ(IM4IM5)).Append(""", """)
        requete.Append(DateDocDouane).Append(""", ")
        requete.Append(NumeroItem).Append(", """)
        requete.Append(escapeDQ(BL)).Append(""", """)
        requete.Append(escapeDQ(Commentaire)).Append(""",""")
        requete.Append(escapeDQ(m_SupplierCOCNum)).Append(""", ")
        ' Each of the five source links, when 0, is written as null rather than 0.
        If IDRep_CmdClient = 0 Then
            requete.Append("null, ")
        Else
            requete.Append(IDRep_CmdClient).Append(", ")
        End If
        If IDREP_CmdFour = 0 Then
            requete.Append("null, ")
        Else
            requete.Append(IDREP_CmdFour).Append(", ")
        End If
        If IDExc_CmdClient = 0 Then
            requete.Append("null, ")
        Else
            requete.Append(IDExc_CmdClient).Append(", ")
        End If
        If IDExc_CmdFour = 0 Then
            requete.Append("null, ")
        Else
            requete.Append(IDExc_CmdFour).Append(", ")
        End If
        If IDKit_WorkOrder = 0 Then
            requete.Append("null, ")
        Else
            requete.Append(IDKit_WorkOrder).Append(", ")
        End If
        If cust_suppliedMaterial = "" Then
            requete.Append("null, ")
        Else
            requete.Append("'" & escapeSQ(cust_suppliedMaterial) & "', ")
        End If
        ' For a Date, Nothing equals the default value, so only an unset date is written as null.
        If DatePhysically = Nothing Then
            requete.Append("null, ")
        Else
            requete.Append("'" & DatePhysically.ToString & "', ")
        End If

        requete.Append(IDUser).Append(", """)
        requete.Append(DateTime.Now).Append(""" ,")
        If m_AutoGenerate Then
            requete.Append(1).Append(")")
        Else
            requete.Append(0).Append(")")
        End If
        dbAccess.executeRequeteAction(requete.ToString)

        ' ecriture des lignes de l'entree en stock
        Dim b As Boolean = m_AutoGenerate
        ' Lines are saved with the auto flag set to Not SaveOnlyRF, and the receipt's own flag is
        ' restored right after. For example, an auto receipt saved with SaveOnlyRF True writes its
        ' lines as not auto.
        m_AutoGenerate = Not SaveOnlyRF
        EnregistreLignes(IDUser)
        m_AutoGenerate = b
        ' ecriture des différents colis
        EnregistreColis(IDUser)

        Dim ErreurRetournee As New RSReceipt.Erreur

        ' Purchase order status and dropshipment handling apply only to receipts linked to a
        ' purchase order.
        If IDCmdFournisseur <> 0 Then

            MiseAJourStatutPO()
            ' And evaluates IsPODropShipment even when SaveOnlyRF is True. A delivery note is
            ' created from this receipt only for a dropship order when SaveOnlyRF is False.
            If Me.IsPODropShipment And Not SaveOnlyRF Then 'Drop SHipment
                Dim client_exp As New CDelivery
                client_exp.setAccesBD(dbAccess)
                Dim res As RSDelivery.Erreur = client_exp.CreateFromRF(Me, IDUser, ListeDocAuto, Expedition)
                If Not res Is Nothing Then
                    ErreurRetournee.m_type = RSReceipt.TypeErreur.CreationDNAuto
                    ErreurRetournee.m_id = res.m_id
                    Return ErreurRetournee
                End If
            End If
        End If

        miseAJourStatutDocsReparation()
        ' Return valeur
        ErreurRetournee.m_id = IDReception
        ' updateSE reads the IDLigne of each line, so it runs after EnregistreLignes has saved
        ' them.
        updateSE()
        CEligibilityUpdater.updateEligibilityFromIDRECE(dbAccess, IDReception)

        Return ErreurRetournee
    End Function

    ''' <summary>
    ''' Relinks each line of this receipt to the outgoing lines consumed by its kit. Only kit work
    ''' order receipts are handled. Old SE rows of the receipt's lines are deleted, then line i is
    ''' paired with kit i from the kit making list of this receipt, and one SE row is inserted per
    ''' kit SE entry. The kit list must have at least as many kits as Lignes, in the same order.
    ''' </summary>
    Private Sub updateSE()
        If Me.IDKit_WorkOrder <= 0 Then Return

        Dim wo As New CWorkOrder(Me.IDKit_WorkOrder)
        wo.setDBAccess(Me.dbAccess)
        Dim kits As KIT.CKITMaking_KITList = wo.getKitMaking(Me.IDReception)
        Dim request As String = "delete from se where idlgne in (select idlgne from lgne where idrece = " & Me.IDReception & ")"

        dbAccess.executeRequeteAction(request)
        Dim cpt As Integer = 0

        For i As Integer = 0 To Lignes.Length - 1
            Dim lgne As CLigneReceipt = Lignes(i)
            Dim kit As CKITMaking_KIT = kits(i)
            For Each se As CKITMaking_SE In kit.SE
                ' The insert has no column list: outgoing line id first, then receipt line id.
                request = "insert into se values (" & se.IDLGNS & ", " & lgne.IDLigne & ")"
                dbAccess.executeRequeteAction(request)
            Next
            cpt += 1
        Next
    End Sub

    ''' <summary>
    ''' Updates statuses after receiving against a repair order. If the selected receipt lines
    ''' across every receipt of the order equal the order's quantity to repair, the repair order and
    ''' its linked exchange customer order are set to status 100 and 119. If the total quantity of
    ''' the originating repair request lines is positive and equals that same count, the request is
    ''' set to status 79. For example, 2 units to repair with 2 selected lines received meets the
    ''' first test.
    ''' </summary>
    Private Sub miseAJourStatutRFRO()
        Dim qtecheck As Decimal = 0
        Dim qteRep As Decimal = 0
        Dim qte As Decimal = 0

        Dim request As String

        Dim index As Integer = 0
        Dim requestRep As String = "select qtytorepair from vrep_lgncmdfour where iddocparent = " & Me.IDREP_CmdFour
        Dim requestCheck As String = "select count(lgne.idlgne) from rece left join lgne on lgne.idrece = rece.idrece where(lgne.selection = 1 and rece.idrep_cmdfour = " & Me.IDREP_CmdFour & ")"
        qtecheck = dbAccess.executeRequeteSelectUnique(requestCheck)
        qteRep = dbAccess.executeRequeteSelectUnique(requestRep)
        If qtecheck = qteRep Then
            index = 100
            request = "update rep_cmdfour set idstatut = 100 where id = " & Me.IDREP_CmdFour
            dbAccess.executeRequeteAction(request)
            request = "update exc_cmdclient set idstatut = " & 119 & " where id in (select idexc_cmdclient from rep_cmdfour where id = " & Me.IDREP_CmdFour & ")"
            dbAccess.executeRequeteAction(request)
        End If

        request = "select isnull(sum(isnull(rep_lgncmdclient.qtytorepair,0)),0) as qteRep from rep_cmdfour " &
                "left join rep_lgncmdclient on rep_lgncmdclient.iddocparent = rep_cmdfour.idrep_cmdclient " &
                " where rep_cmdfour.id = " & Me.IDREP_CmdFour
        qte = dbAccess.executeRequeteSelectUnique(request)

        ' A repair order without a repair request sums to 0 and leaves the request untouched.
        If qte > 0 Then
            If qte = qtecheck Then
                request = "select idrep_cmdclient from rep_cmdfour where id = " & Me.IDREP_CmdFour
                Dim idRep_CmdClient As Integer = dbAccess.executeRequeteSelectUnique(request)

                request = "update rep_cmdclient set idstatut = 79 where id = " & idRep_CmdClient
                dbAccess.executeRequeteAction(request)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets the exchange customer order status from its exchange type. LESS and SUB set status 117.
    ''' DELT and INTR cancel both the customer order and every supplier order linked to it. Any
    ''' other type throws.
    ''' </summary>
    Private Sub miseAJourStatutRFExcClient()
        Dim [type] As Integer = CType(dbAccess.executeRequeteSelectUnique("select idexctype from exc_cmdclient where id = " & Me.IDExc_CmdClient), Integer)

        If [type] = exctype.LESS Or [type] = exctype.[SUB] Then
            dbAccess.executeRequeteAction("update exc_cmdclient set idstatut = " & 117 & " where id = " & Me.IDExc_CmdClient)
        ElseIf [type] = exctype.DELT Or [type] = exctype.INTR Then
            ' ToString("d") renders an enum as its numeric value, which is what the idstatut
            ' column stores.
            dbAccess.executeRequeteAction("update exc_cmdclient set idstatut = " & eExcclientStatus.CANCELLED.ToString("d") & " where id = " & Me.IDExc_CmdClient)
            dbAccess.executeRequeteAction("update exc_cmdfour set idstatut = " & eExcfourStatus.CANCELLED.ToString("d") & " where idexc_cmdclient = " & Me.IDExc_CmdClient & "")
        Else
            Throw New System.Exception("CReceipt.miseAJourStatutRFExcClient : type '" & [type] & "' non géré.")
        End If

    End Sub

    ''' <summary>
    ''' Hands the repair request status update to CRepairReq, passing the request id linked to this
    ''' receipt.
    ''' </summary>
    Private Sub miseAJourStatutRFRepReq()
        Dim cmd As New CRepairReq()
        cmd.setDBAccess(dbAccess)
        cmd.updateRepReqStatusAfterRF(IDRep_CmdClient)
    End Sub


#Region "Véfication avant sauvegarde"
    ''' <summary>
    ''' Returns True when LGNESTOCK holds this serial for this part on any line other than idLigne.
    ''' For a line not yet saved, idLigne is 0, so every matching stock row counts.
    ''' </summary>
    Public Function IsSerialNumberUsedInStock(ByVal SerialNumber As String, ByVal idLigne As Integer, ByVal idRef As Integer) As Boolean
        Tool.setAccesBD(dbAccess)

        ' Seuls les lignes DISPO et RESE ne sont pas en erreurs, car elle sont en stock
        Dim ds As System.Data.DataSet = dbAccess.executeRequeteSelect("SELECT TOP 1 SN FROM LGNESTOCK WHERE SN=""" & escapeDQ(SerialNumber) & """ AND IDREF=" & idRef & " AND IDLGNE <> " & idLigne)
        If ds.Tables(0).Rows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Returns True when at least one outgoing line linked to this receipt line through ES also
    ''' appears in lgnssel.
    ''' </summary>
    Private Function IsAlreadySent(ByVal idligne As Integer) As Boolean
        Tool.setAccesBD(dbAccess)
        Dim result As String = "SELECT COUNT(lgnssel.idlgns) FROM ES join lgnssel on lgnssel.idlgns=es.idlgns WHERE IDLGNE = " & idligne

        Dim reponse As Integer = CType(Me.dbAccess.executeRequeteSelectUnique(result), Integer)

        If reponse <> 0 Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Checks each line in order and stops at the first problem, filling UneErreur and returning
    ''' False. A discrepancy number used elsewhere comes first, then a serial number already in
    ''' stock, then a correction that does not go back to stock for parts already sent. A
    ''' discrepancy operator on a dropship order, when saveOnlyRF is False, throws an exception
    ''' instead of returning. No lines means True.
    ''' </summary>
    Public Function IsSavingPossible(ByRef UneErreur As RSReceipt.Erreur, ByVal saveOnlyRF As Boolean) As Boolean

        If Not Lignes Is Nothing Then

            Dim isdropshipment As Boolean = Me.IsPODropShipment()

            ' On vérifie que le numéro de discrepancy n'est pas déjà utilisé
            Tool.setAccesBD(dbAccess)

            For i As Integer = 0 To Lignes.GetUpperBound(0)
                Lignes(i).setAccesBD(dbAccess)
                If Not Lignes(i).InspectionList Is Nothing Then
                    Lignes(i).InspectionList.setAccesBD(Me.dbAccess)
                    If Not Lignes(i).InspectionList.Discrepancy.Numero = "" AndAlso Lignes(i).InspectionList.DejaPresent Then
                        UneErreur = New RSReceipt.Erreur
                        UneErreur.m_type = RSReceipt.TypeErreur.DiscrepancyNumberAlsoUsed
                        UneErreur.m_id = Me.Tool.AddErrorMessage(Lignes(i).IDLigne, "Error_NumDocUsed")
                        ' Error message ids are stored negated, while a successful save puts the
                        ' positive receipt id in m_id.
                        UneErreur.m_id = -UneErreur.m_id
                        Return False
                    End If
                End If
                ' On vérifie si le numéro de serie n'est déjà utilisé par une autre entrée en stock
                If Lignes(i).IDPN <> 0 AndAlso Lignes(i).SN <> "" AndAlso Me.IsSerialNumberUsedInStock(Lignes(i).SN, Lignes(i).IDLigne, Lignes(i).IDPN) Then
                    UneErreur = New RSReceipt.Erreur
                    UneErreur.m_type = RSReceipt.TypeErreur.NotUniqueSerialNumber
                    UneErreur.m_id = Me.Tool.AddErrorMessage(Lignes(i).PN, Lignes(i).SN)
                    UneErreur.m_id = -UneErreur.m_id
                    Return False
                End If

                If Not saveOnlyRF Then
                    If Not Lignes(i).InspectionList Is Nothing AndAlso Lignes(i).InspectionList.Discrepancy.IDOperateurDiscrepancy <> 0 AndAlso isdropshipment Then
                        Throw New Exception("Les discrepancies ne sont pas autorisees sur une DN auto !!")
                    End If
                End If

                ' The sent-parts check applies only when a correction exists and its EntreeEnStock
                ' flag is False.
                If Not Lignes(i).InspectionList Is Nothing AndAlso Not Lignes(i).InspectionList.Discrepancy.Correction.Correction Is Nothing AndAlso Not Lignes(i).InspectionList.Discrepancy.Correction.EntreeEnStock Then
                    '  On peut pas sauver, car le PN est deja envoyé
                    If IsAlreadySent(Lignes(i).IDLigne) Then
                        UneErreur = New RSReceipt.Erreur
                        UneErreur.m_type = RSReceipt.TypeErreur.PartsAlreadySent
                        UneErreur.m_id = Me.Tool.AddErrorMessage(Lignes(i).PN, "")
                        UneErreur.m_id = -UneErreur.m_id
                        Return False
                    End If
                End If
            Next

        End If
        Return True ' Pas d'erreur
    End Function

#End Region

    ''' <summary>
    ''' Updates an existing receipt: a NUMDOC row if none exists yet, every RECE column, lines with
    ''' m_AutoGenerate unchanged, packages, purchase order status, the automatic delivery note of a
    ''' dropship order, and eligibility. It does not check for a duplicate number and does not
    ''' update linked repair, exchange or kit statuses. The returned Erreur always carries
    ''' IDReception, and the result of the delivery note update is not passed on.
    ''' </summary>
    Public Function SaveModified(ByVal IDUser As Integer, ByRef listDocAuto As Object(), Optional ByVal Expedition As CDelivery = Nothing) As RSReceipt.Erreur
        Dim requete As New StringBuilder
        Dim val As String

        ' numero de document
        If IDNumDoc = 0 Then
            Tool.setAccesBD(dbAccess)
            IDNumDoc = Tool.getFirstID("NUMDOC", "IDNUMDOC")
            requete = New StringBuilder
            requete.Append("INSERT INTO NUMDOC(IDNUMDOC, IDFORMAT, LIBELLE, [USER], DATE, idsoustypedoc) VALUES(")
            requete.Append(IDNumDoc).Append(", ")
            requete.Append(IDFormat).Append(", """)
            requete.Append(escapeDQ(Numero)).Append(""", ")
            requete.Append(IDUser).Append(", """)
            requete.Append(DateTime.Now).Append(""", " & ESousTypeDoc.BD_Receipt & ")")
            dbAccess.executeRequeteAction(requete.ToString)
        End If

        ' mise à jour de l'entree en stock
        If m_AutoGenerate Then
            ' Auto receipts add their number to the caller's list, which a Nothing list first
            ' turns into a one-element array.
            If listDocAuto Is Nothing Then
                ReDim listDocAuto(0)
            Else
                ReDim Preserve listDocAuto(listDocAuto.GetUpperBound(0) + 1)
            End If
            listDocAuto(listDocAuto.GetUpperBound(0)) = Numero
        End If
        requete = New StringBuilder
        requete.Append("UPDATE RECE SET ")
        requete.Append("IDTRANS = ").Append(IDTransitaire).Append(", ")
        requete.Append("IDCMDFOUR = ").Append(IDCmdFournisseur).Append(", ")
        requete.Append("IDCRITICITE = ").Append(IDCriticite).Append(", ")
        requete.Append("IDTYPEE = ").Append(IDTypeEntree).Append(", ")
        requete.Append("IDNUMDOC = ").Append(IDNumDoc).Append(", ")
        requete.Append("IDSITE = ").Append(IDSite).Append(", ")
        requete.Append("NUMDOC = """).Append(escapeDQ(Numero)).Append(""", ")
        requete.Append("DATERECE = """).Append(DateReception).Append(""", ")
        requete.Append("AWB = """).Append(escapeDQ(AWB)).Append(""", ")
        requete.Append("IM4IM5 = """).Append(escapeDQ(IM4IM5)).Append(""", ")
        requete.Append("DATEDOCDOUANE = """).Append(DateDocDouane).Append(""", ")
        requete.Append("NUMITEM = ").Append(NumeroItem).Append(", ")
        requete.Append("NUMBL = """).Append(escapeDQ(BL)).Append(""", ")
        requete.Append("COMMENTAIRE = """).Append(escapeDQ(Commentaire)).Append(""", ")
        requete.Append("SUPPLIERCOC = """).Append(escapeDQ(m_SupplierCOCNum)).Append(""", ")
        ' Each zero link becomes the text null in the SET clause, so unlinking a source clears the
        ' column.
        If IDRep_CmdClient = 0 Then
            val = "null"
        Else
            val = (IDRep_CmdClient.ToString())
        End If
        requete.Append("IDREP_CMDCLIENT = ").Append(val).Append(", ")
        If IDREP_CmdFour = 0 Then
            val = "null"
        Else
            val = (IDREP_CmdFour.ToString())
        End If
        requete.Append("IDREP_CMDFOUR = ").Append(val).Append(", ")
        If IDExc_CmdClient = 0 Then
            val = "null"
        Else
            val = (IDExc_CmdClient.ToString())
        End If
        requete.Append("IDEXC_CMDCLIENT = ").Append(val).Append(", ")
        If IDExc_CmdFour = 0 Then
            val = "null"
        Else
            val = (IDExc_CmdFour.ToString())
        End If
        requete.Append("IDEXC_CMDFOUR = ").Append(val).Append(", ")
        If IDKit_WorkOrder = 0 Then
            val = "null"
        Else
            val = (IDKit_WorkOrder.ToString())
        End If
        requete.Append("IDKIT_WORKORDER = ").Append(val).Append(", ")
        If cust_suppliedMaterial = "" Then
            requete.Append("CUST_SUPPLIED_MATERIAL = null, ")
        Else
            requete.Append("CUST_SUPPLIED_MATERIAL = '" & escapeSQ(cust_suppliedMaterial) & "', ")
        End If
        If DatePhysically = Nothing Then
            requete.Append("DATEPHYSICALLYRECEIVED = null, ")
        Else
            requete.Append("DATEPHYSICALLYRECEIVED = '").Append(DatePhysically).Append("', ")
        End If
        requete.Append("[USER] = ").Append(IDUser).Append(", ")
        requete.Append("[DATE] = """).Append(DateTime.Now).Append(""", ")
        If m_AutoGenerate Then
            requete.Append("AUTOGENERATE = ").Append(1).Append(" ")
        Else
            requete.Append("AUTOGENERATE = ").Append(0).Append(" ")
        End If
        requete.Append("WHERE IDRECE = ").Append(IDReception)

        dbAccess.executeRequeteAction(requete.ToString)

        EnregistreLignes(IDUser)

        ' ecriture des différents colis
        EnregistreColis(IDUser)
        If IDCmdFournisseur <> 0 Then

            'ON recherche les status PO 
            Dim client_po As New CPO
            client_po.IDPO = IDCmdFournisseur

            ' ON recherche pour tous les ES reliés à cette LF si il reste des pos

            MiseAJourStatutPO()
            If Me.IsPODropShipment Then
                Dim client_exp As New CDelivery
                client_exp.setAccesBD(dbAccess)
                ' The delivery note is located through the receipt's lines. Only when an id above
                ' 0 is found is ModifyFromRF called.
                client_exp.IDExpedition = GetIDDNAuto()
                If client_exp.IDExpedition > 0 Then
                    Dim ErreurRetournee As RSReceipt.Erreur = client_exp.ModifyFromRF(Me, listDocAuto, IDUser, Expedition)
                End If
            End If
        End If
        CEligibilityUpdater.updateEligibilityFromIDRECE(dbAccess, IDReception)
        ' Return valeur
        Dim ErreurRetourneeRF As New RSReceipt.Erreur
        ErreurRetourneeRF.m_id = IDReception
        Return ErreurRetourneeRF
    End Function

    ''' <summary>
    ''' Updates only the first linked document found, in the order repair request, repair order,
    ''' exchange customer, exchange supplier, kit work order.
    ''' </summary>
    Private Sub miseAJourStatutDocsReparation()

        If Me.IDRep_CmdClient <> 0 Then

            miseAJourStatutRFRepReq()
        ElseIf Me.IDREP_CmdFour <> 0 Then
            miseAJourStatutRFRO()
        ElseIf IDExc_CmdClient <> 0 Then
            miseAJourStatutRFExcClient()
        ElseIf IDExc_CmdFour <> 0 Then
            miseAJourStatutRFExcFour()
        ElseIf IDKit_WorkOrder <> 0 Then
            miseAJourStatutRFWorkOrder()
        End If
    End Sub

    ''' <summary>
    ''' Receiving against an exchange supplier order completes that order and sets its parent
    ''' exchange customer order to CSO_CREA.
    ''' </summary>
    Private Sub miseAJourStatutRFExcFour()

        dbAccess.executeRequeteAction("update exc_cmdfour set idstatut = " & eExcfourStatus.COMPLETE.ToString("d") & " where id = " & Me.IDExc_CmdFour)
        dbAccess.executeRequeteAction("update exc_cmdclient set idstatut = " & eExcclientStatus.CSO_CREA.ToString("d") & " where id = (select idexc_cmdclient from exc_cmdfour where id = " & Me.IDExc_CmdFour & ")")

    End Sub


    ''' <summary>
    ''' Closes the kit work order to KITS_CREA once the kits ordered minus the kits created reaches
    ''' 0. When a requisition line is tied to the work order, the reservations of this receipt's
    ''' lines are rebuilt against it. Each line, in order, reserves the smaller of its received
    ''' quantity and what the requisition still needs, until the need is covered. For example, a
    ''' need of 5 over lines of 3 and 4 reserves 3 and then 2. Every line then updates its
    ''' requisition status.
    ''' </summary>
    Private Sub miseAJourStatutRFWorkOrder()
        Dim req As String
        req = "select nbkitordered - isnull(nbkitcreated,0) as nb from vkit_synthese where id = " & Me.IDKit_WorkOrder
        Dim qteToReceive As Integer = dbAccess.executeRequeteSelectUnique(req)

        If qteToReceive = 0 Then
            req = "update kit_workorder set idstatut = " & eKitWorkOrderStatus.KITS_CREA.ToString("d") & " where id = " & Me.IDKit_WorkOrder
            dbAccess.executeRequeteAction(req)
        End If

        ' Mise à jour des requisitions

        Dim idLgncmdclient As Integer = dbAccess.executeRequeteSelectUnique("select idlgncmdclient from lgncmdclient where idkit_workorder = " & Me.IDKit_WorkOrder)

        If idLgncmdclient = 0 Then 'pas de client != From MO
            Return
        End If

        Dim idlgneToDelete As String

        For Each line As CLigneReceipt In Me.Lignes
            ' Builds a list such as "12, 13, " and then strips the last comma and space, giving
            ' "12, 13" for the IN clause.
            idlgneToDelete &= line.IDLigne & ", "
        Next
        idlgneToDelete = idlgneToDelete.Remove(idlgneToDelete.LastIndexOf(", "), 2)

        req = "delete from resestock where idlgne in (" & idlgneToDelete & ")"
        dbAccess.executeRequeteAction(req)

        ' The need is the requisition quantity minus what was already delivered.
        Dim requisOrderedQte As Decimal = dbAccess.executeRequeteSelectUnique("select qte - qtedelivered as qte from vlgncmdclient where idlgncmdclient = " & idLgncmdclient)

        For Each lne As CLigneReceipt In Me.Lignes
            Dim qteToReserve As Decimal = requisOrderedQte
            If lne.QteRecue < requisOrderedQte Then
                qteToReserve = lne.QteRecue
            End If

            req = "insert into resestock (idlgncmdclient, idlgne, qteuombase, rang) values (" & idLgncmdclient & ", " & lne.IDLigne & ", " & qteToReserve & ", 1)"
            dbAccess.executeRequeteAction(req)

            requisOrderedQte -= qteToReserve
            ' Stops once the need is covered, so later lines get no reservation.
            If requisOrderedQte <= 0 Then
                Exit For
            End If
        Next

        For Each line As CLigneReceipt In Me.Lignes
            line.MiseAJourStatutRequisitionFromWorkOrder()
        Next

    End Sub

    ''' <summary>
    ''' Deletes the receipt. SE links, return-to-vendor outgoing lines and reservations are removed
    ''' first. DejaUtilise is checked next, and when it reports anything those keys are returned and
    ''' the earlier deletions stay in effect. Otherwise the automatic delivery note, lines, packages
    ''' and RECE row are deleted and the purchase order status is recomputed. No Return is reached
    ''' on that path, so the function then returns Nothing.
    ''' </summary>
    Public Function del() As ArrayList
        Dim request As String
        Dim dsES As DataSet
        Dim ligneES As CLigneDelivery
        Dim ligneEntree As CLigneReceipt
        Dim POModifier As CPO

        ' delete ES of this reception
        request = "delete from se where idlgne in (select idlgne from lgne where idrece = " & Me.IDReception & ")"
        dbAccess.executeRequeteAction(request)
        ' Only outgoing lines whose type label is 'Return to Vendor' and that are linked to this
        ' receipt's lines are collected for deletion.
        request = "SELECT LGNS.IDLGNS, LGNS.SELECTION, LGNS.QTEUOMBASE, LGNE.IDLGNE, LGNE.IDREF FROM LGNS INNER JOIN " & _
                    "ES ON LGNS.IDLGNS = ES.IDLGNS INNER JOIN " & _
                    "LGNE ON ES.IDLGNE = LGNE.IDLGNE INNER JOIN " & _
                    "TYPES ON LGNS.IDTYPES = TYPES.IDTYPES " & _
                    "WHERE TYPES.LIBELLE = 'Return to Vendor' AND LGNE.IDLGNE IN (SELECT IDLGNE FROM LGNE WHERE IDRECE = " & Me.IDReception & ")"
        dsES = dbAccess.executeRequeteSelect(request)

        If dsES.Tables(0).Rows.Count > 0 Then
            For i As Integer = 0 To dsES.Tables(0).Rows.Count - 1
                ligneES = New CLigneDelivery
                ligneES.IDLigne = Converter.ConvertDBNull(dsES.Tables(0).Rows(i).Item("IDLGNS"), 0)
                ligneES.IDPN = Converter.ConvertDBNull(dsES.Tables(0).Rows(i).Item("IDREF"), 0)
                ligneES.IDLigneEntree = Converter.ConvertDBNull(dsES.Tables(0).Rows(i).Item("IDLGNE"), 0)
                ligneES.QteExpediee = Converter.ConvertDBNull(dsES.Tables(0).Rows(i).Item("QTEUOMBASE"), 0)
                ' SELECTION is read numerically: any nonzero value means selected.
                ligneES.Selection = Convert.ToSingle(dsES.Tables(0).Rows(i).Item("SELECTION")) <> 0
                ligneES.setAccesBD(dbAccess)
                ligneES.del(True)
            Next
        End If
        dbAccess.executeRequeteAction("DELETE FROM RESESTOCK WHERE IDLGNE IN (SELECT IDLGNE FROM LGNE WHERE IDRECE = " & Me.IDReception & ")")

        ' IDCmdFournisseur is reread from RECE because DejaUtilise, DeleteDNAuto and
        ' MiseAJourStatutPO all depend on it.
        Me.IDCmdFournisseur = dbAccess.executeRequeteSelectUnique("SELECT IDCMDFOUR FROM RECE WHERE IDRECE=" & Me.IDReception)

        Dim lstDep As ArrayList = Me.DejaUtilise()
        If lstDep.Count > 0 Then
            Return lstDep
        End If

        If Me.IDCmdFournisseur <> 0 Then
            DeleteDNAuto()
        End If

        ' delete LGNE of this reception
        dsES = dbAccess.executeRequeteSelect("SELECT IDLGNE, IDLOCALISATION, IDDEPOT, IDREF, IDLGNCMDFOUR FROM LGNE WHERE IDRECE = " & Me.IDReception)
        If dsES.Tables(0).Rows.Count > 0 Then
            For i As Integer = 0 To dsES.Tables(0).Rows.Count - 1
                ligneEntree = New CLigneReceipt
                ligneEntree.IDLigne = Converter.ConvertDBNull(dsES.Tables(0).Rows(i).Item("IDLGNE"), 0)
                ligneEntree.IDDepot = Converter.ConvertDBNull(dsES.Tables(0).Rows(i).Item("IDDEPOT"), 0)
                ligneEntree.IDLocalisation = Converter.ConvertDBNull(dsES.Tables(0).Rows(i).Item("IDLOCALISATION"), 0)
                ligneEntree.IDPN = Converter.ConvertDBNull(dsES.Tables(0).Rows(i).Item("IDREF"), 0)
                ligneEntree.IDLigneCmdFour = Converter.ConvertDBNull(dsES.Tables(0).Rows(i).Item("IDLGNCMDFOUR"), 0)
                ligneEntree.setAccesBD(dbAccess)
                ligneEntree.del()
            Next
        End If

        ' delete package of this reception
        dbAccess.executeRequeteAction("DELETE FROM COLISRECE WHERE IDRECE = " & Me.IDReception)

        'récupération de l'IdCmdFour
        Me.IDCmdFournisseur = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDCMDFOUR FROM RECE WHERE RECE.IDRECE = " & Me.IDReception), 0)
        'delete reception
        miseAJourStatutBeforeDelete()

        ' The RECE row is removed before MiseAJourStatutPO runs, so that method's count of
        ' receipts for the order no longer includes this one.
        dbAccess.executeRequeteAction("DELETE FROM RECE WHERE IDRECE = " & Me.IDReception)
        If IDCmdFournisseur <> 0 Then

            'ON recherche les status PO 
            POModifier = New CPO
            POModifier.IDPO = Me.IDCmdFournisseur

            MiseAJourStatutPO()

        End If

    End Function

    Private Sub miseAJourStatutBeforeDelete()

    End Sub

    ''' <summary>
    ''' Finds the delivery note reached from this receipt's lines through SE links and the customer
    ''' shipment lines, returning the single id the query yields.
    ''' </summary>
    Private Function GetIDDNAuto() As Integer
        Dim request As String
        Dim ID_DN As Integer

        request = "select idexp from lgnexpclient where idlgns in (select idlgns from se where idlgne in (select idlgne from lgne where idrece = " & Me.IDReception & "))"
        ID_DN = CType(dbAccess.executeRequeteSelectUnique(request), Integer)
        Return ID_DN
    End Function

    ''' <summary>
    ''' Saves each line according to its state: IDPN 0 deletes it, a nonzero IDLigne modifies it,
    ''' otherwise it is created under IDReception. The dropshipment answer is fetched once and
    ''' passed to every line. Always returns Nothing.
    ''' </summary>
    Private Function EnregistreLignes(ByVal IDUser As Integer) As RSReceipt.Erreur
        Dim isdropshipment As Boolean = Me.IsPODropShipment()
        If Not Me.Lignes Is Nothing Then
            For i As Integer = 0 To Lignes.GetUpperBound(0)
                Lignes(i).setAccesBD(dbAccess)
                If Lignes(i).IDPN = 0 Then ' Ligne supprimée
                    Lignes(i).del()
                Else
                    If Lignes(i).IDLigne <> 0 Then ' Ligne modifiée
                        Lignes(i).modify(IDUser, m_AutoGenerate, isdropshipment)
                    Else ' Ligne crée
                        Lignes(i).save(IDReception, IDUser, m_AutoGenerate, isdropshipment)
                    End If
                End If
            Next
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Saves each package by state: Numero 0 deletes it, a nonzero IDColis modifies it, otherwise
    ''' it is created. A new package is then linked to this receipt in COLISRECE using IDColis as it
    ''' stands after the save.
    ''' </summary>
    Private Sub EnregistreColis(ByVal IDUser As Integer)
        If Not Colis Is Nothing Then
            For i As Integer = 0 To Colis.GetUpperBound(0)
                Colis(i).setAccesBD(dbAccess)
                If Colis(i).Numero = 0 Then ' Colis supprimée
                    Colis(i).del()
                Else
                    If Colis(i).IDColis <> 0 Then 'Colis modifiée
                        Colis(i).modify(IDUser)
                    Else ' Colis crée
                        Colis(i).save(IDUser)
                        dbAccess.executeRequeteAction("INSERT INTO COLISRECE(IDCOLIS, IDRECE) VALUES(" & Colis(i).IDColis & ", " & Me.IDReception & ")")
                    End If
                End If
            Next
        End If

    End Sub


#End Region
#Region "Usage generique"
    Public Sub setAccesBD(ByVal dbAccess As AMS_DBTools.CDBAccess)
        Me.dbAccess = dbAccess
    End Sub
    ''' <summary>
    ''' True when another RECE row already uses this document number. IDReception excludes the
    ''' receipt itself, and is still 0 for a new receipt.
    ''' </summary>
    Private Function DejaPresent() As Boolean
        Dim requete As New StringBuilder
        Dim nombre As Integer

        requete.Append("SELECT 1 FROM RECE WHERE RECE.NUMDOC = """).Append(escapeDQ(Me.Numero)). _
               Append(""" AND RECE.IDRECE <> " & Me.IDReception)
        nombre = CType(dbAccess.executeRequeteSelectUnique(requete.ToString), Integer)

        Return Not nombre = 0
    End Function

    ' Texte placé entre guillemets doubles dans une requête
    Private Shared Function escapeDQ(ByVal value As String) As String
        ' Doubles each double quote, so 12"A becomes 12""A inside a double-quoted literal.
        Return Replace(value, """", """""")
    End Function

    ' Texte placé entre apostrophes dans une requête
    Private Shared Function escapeSQ(ByVal value As String) As String
        ' Doubles each apostrophe, so it's becomes it''s inside a single-quoted literal.
        Return Replace(value, "'", "''")
    End Function

#Region "Suppression"
    ''' <summary>
    ''' Return all the doc where the element deleted are linked
    ''' </summary>
    Public Function DejaUtilise() As ArrayList
        ' Lists the message keys that block deleting this receipt; an empty list means it may be
        ' deleted. For a non-dropship order, any ES link reports delivered; otherwise a
        ' reservation for a customer order line whose originating third party has type 'D' reports
        ' booked. For a dropship order, each delivery note reached from the receipt that reports
        ' blockers of its own adds delivered. Customer invoice lines on the receipt's lines add
        ' invoiced in both cases.
        Dim listeRef As New ArrayList

        If Not Me.IsPODropShipment Then
            ' Pas de DN
            If CType(dbAccess.executeRequeteSelectUnique("SELECT COUNT(LGNE.IDLGNE) FROM LGNE INNER JOIN ES ON LGNE.IDLGNE = ES.IDLGNE " & _
                                                        "INNER JOIN LGNS ON ES.IDLGNS = LGNS.IDLGNS " & _
                                                        "WHERE LGNE.IDRECE = " & Me.IDReception), Integer) > 0 Then
                listeRef.Add("Error_PNAlreadyDelivered")
            ElseIf CType(dbAccess.executeRequeteSelectUnique("SELECT COUNT(LGNE.IDLGNE) FROM LGNE INNER JOIN RESESTOCK ON LGNE.IDLGNE = RESESTOCK.IDLGNE " & _
                                                            "INNER JOIN LGNCMDCLIENT ON RESESTOCK.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT " & _
                                                            "INNER JOIN TIERS ON LGNCMDCLIENT.IDTIERSORIGINE = TIERS.IDTIERS " & _
                                                            "INNER JOIN TIERSTYPETIERS ON TIERS.IDTIERS = TIERSTYPETIERS.IDTIERS " & _
                                                            "INNER JOIN TYPETIERS ON TIERSTYPETIERS.IDTYPETIERS = TYPETIERS.IDTYPETIERS " & _
                                                            "WHERE LGNE.IDRECE = " & Me.IDReception & " AND TYPETIERS.LIBELLE = 'D'"), Integer) > 0 Then
                listeRef.Add("Error_PNAlreadyBooked")
            End If
        Else
            ' Cas du DN
            Dim request As String = "select exp.idexp from exp inner join lgnexpclient on lgnexpclient.idexp = exp.idexp inner join lgns on lgns.idlgns = lgnexpclient.idlgns inner join es on es.idlgns = lgns.idlgns inner join lgne on lgne.idlgne = es.idlgne inner join rece on rece.idrece = lgne.idrece where rece.idrece = " & Me.IDReception & " group by exp.idexp"
            Dim ds As DataSet = dbAccess.executeRequeteSelect(request)
            Dim dt As DataTable = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                ' A key is added once per blocked delivery note, so the list can hold duplicates.
                For i As Integer = 0 To dt.Rows.Count - 1
                    Dim row As DataRow = dt.Rows(i)
                    Dim DN As New CDelivery
                    DN.IDExpedition = row.Item("idexp")
                    DN.setAccesBD(Me.dbAccess)
                    If DN.DejaUtilise.Count > 0 Then
                        listeRef.Add("Error_PNAlreadyDelivered")
                    End If
                    row = Nothing
                Next
            End If
            dt = Nothing
        End If

        If CType(dbAccess.executeRequeteSelectUnique("SELECT COUNT(LGNFACTURE.IDLGNFACTURE) FROM LGNFACTURE INNER JOIN LGNE ON LGNFACTURE.IDLGN = LGNE.IDLGNE and LGNE.IDRECE = " & Me.IDReception & " inner join facture on facture.idfacture = lgnfacture.idfacture and facture.idtypefacture = " & ETypeFacture.Customer), Integer) > 0 Then
            ' Depuis le 1er RF, factureLigne est créée pour tous les cas.
            listeRef.Add("Error_PNAlreadyInvoiced")
        End If
        Return listeRef
    End Function


#End Region

    ''' <summary>
    ''' Builds the print dataset for a receipt's inspection check list. It has four tables:
    ''' INFOSRECEPTION (one row per selected line with header and discrepancy details), QUESTION
    ''' (the check list answers per line), CERTIFICATION (certificates of those lines) and the
    ''' site's print information. The query uses the IDReception parameter, while the site
    ''' information uses the object's own IDSite.
    ''' </summary>
    Public Function getPrintInfosCheckList(ByVal IDReception As Integer) As DataSet
        Dim dsInfosCheckList As New DataSet("DataSetCheckListRecep")
        Dim dtCertificat As New DataTable
        Dim temp As DataTable
        Dim dtCheckList As New DataTable
        Dim drTmp As DataRow
        Dim Total As DataTable
        Dim DSInfosSitePrint As DTS_Infossite_Print
        Dim listeIDLgne As System.Text.StringBuilder
        Dim requete As New System.Text.StringBuilder

        ' QUESTION has four columns: line id, label, recorded value and default value.
        Dim colIDLgne As DataColumn = New DataColumn
        colIDLgne.DataType = System.Type.GetType("System.Int32")
        colIDLgne.ColumnName = "IDLGNE"
        dtCheckList.Columns.Add(colIDLgne)
        colIDLgne = New DataColumn
        colIDLgne.DataType = System.Type.GetType("System.String")
        colIDLgne.ColumnName = "LIBELLE"
        dtCheckList.Columns.Add(colIDLgne)

        colIDLgne = New DataColumn
        colIDLgne.DataType = System.Type.GetType("System.Int32")
        colIDLgne.ColumnName = "VALEUR"
        dtCheckList.Columns.Add(colIDLgne)

        colIDLgne = New DataColumn
        colIDLgne.DataType = System.Type.GetType("System.Int32")
        colIDLgne.ColumnName = "VALEURDEF"
        dtCheckList.Columns.Add(colIDLgne)

        ' Remove clears the builder, so each query below starts from an empty string.
        requete.Remove(0, Len(requete.ToString))
        requete.Append("SELECT LGNE.IDLGNE, RECE.IDRECE AS IDRECEPTION, LGNE.QTE, RECE.NUMDOC AS NUMRECEPTION, LGNE.IDDISCREPANCY AS IDDISCREPANCYPN, LGNE.DISCREPANCY, COND.LIBELLE AS LIBELLECOND, UOM.LIBELLE AS LIBELLEUOM, ")
        ' When idtypee is 13, the order number and supplier name come from the repair order and
        ' its repair shop instead of the purchase order.
        requete.Append("LGNE.IDINSPECTIONLIST AS IDINSPECTIONLISTPN, RECE.AWB, RECE.DATERECE, case idtypee when 13 then  rep_cmdfour.numdoc else cmdfour.numdoc end AS NUMDOCCMDFOUR, ")
        requete.Append("REF.PN AS REFPN, DESCRIPTION.LIBELLE AS LIBELLEPN, RECE.NUMBL AS NUMBL, case idtypee when 13 then trep.nom else tiers.nom end AS NOMFOURNISSEUR, TIERS_1.NOM AS TRANSITAIRE, ")
        requete.Append("DISCREPANCY.DATELIMITE, CAST(DISCREPANCY.ENTREESTOCK AS int) AS ENTREESTOCK, DISCREPANCY.COMCORRECTION, DISCREPANCY.DATECORRECTION, ")
        requete.Append("DISCREPANCY.COMDISCREPANCY, DISCREPANCY.DATEDISCREPANCY, DISCREPANCY.NUMDOC AS NUMDOCDISCREPANCY, DISCREPANCY.IDNUMDOC, ")
        requete.Append("UTILISATEUR.PRENOM + ' ' + UTILISATEUR.NOM AS OPERATEURDISCREPANCY, UTILISATEUR_1.PRENOM + ' ' + UTILISATEUR_1.NOM AS OPERATEURCORRECTION, LGNE.SN, LGNE.BN, ")
        requete.Append("UTILISATEUR_3.PRENOM  + ' ' + UTILISATEUR_3.NOM AS OPERATEUR, UTILISATEUR_4.PRENOM  + ' ' + UTILISATEUR_4.NOM AS OPERATEURAPPROBATIONDISCREPANCY, UTILISATEUR_5.PRENOM  + ' ' + UTILISATEUR_5.NOM AS OPERATEURAPPROBATIONCORRECTION ")
        requete.Append("FROM UTILISATEUR ")
        requete.Append("RIGHT OUTER JOIN DISCREPANCY ")
        requete.Append("LEFT OUTER JOIN UTILISATEUR UTILISATEUR_1 ON DISCREPANCY.IDOPERATEURCORRECTION = UTILISATEUR_1.IDUTILISATEUR ON UTILISATEUR.IDUTILISATEUR = DISCREPANCY.IDOPERATEURDISCREPANCY ")
        requete.Append("RIGHT OUTER JOIN COND LEFT OUTER JOIN LGNE ON COND.IDCOND = LGNE.IDCOND ON DISCREPANCY.IDDISCREPANCY = LGNE.IDDISCREPANCY ")
        requete.Append("RIGHT OUTER JOIN REF ")
        requete.Append("LEFT OUTER JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION ON LGNE.IDREF = REF.IDREF ")
        requete.Append("RIGHT OUTER JOIN RECE ")
        requete.Append("LEFT OUTER JOIN CMDFOUR ")
        ' Only lines with SELECTION = 1 are joined to the receipt.
        requete.Append("LEFT OUTER JOIN TIERS ON CMDFOUR.IDFOUR = TIERS.IDTIERS ON RECE.IDCMDFOUR = CMDFOUR.IDCMDFOUR ON LGNE.IDRECE = RECE.IDRECE AND LGNE.SELECTION = 1 ")
        requete.Append("LEFT OUTER JOIN TIERS TIERS_1 ON RECE.IDTRANS = TIERS_1.IDTIERS ")
        requete.Append("LEFT OUTER JOIN UTILISATEUR UTILISATEUR_3 ON RECE.[USER] = UTILISATEUR_3.IDUTILISATEUR ")
        requete.Append("LEFT OUTER JOIN UTILISATEUR UTILISATEUR_4 ON DISCREPANCY.IDOPDISVAL = UTILISATEUR_4.IDUTILISATEUR ")
        requete.Append("LEFT OUTER JOIN UTILISATEUR UTILISATEUR_5 ON DISCREPANCY.IDOPCORVAL = UTILISATEUR_5.IDUTILISATEUR ")
        requete.Append("LEFT OUTER JOIN UOM ON UOM.IDUOM = LGNE.IDUOM ")
        requete.Append("left join rep_cmdfour on rep_cmdfour.id = rece.idrep_cmdfour ")
        requete.Append("left join tiers trep on trep.idtiers = rep_cmdfour.idtiers_repairshop ")
        requete.Append("WHERE (RECE.IDRECE = " & IDReception & ")")
        requete.Append("ORDER BY LGNE.RANG ASC")

        ' Each result table is copied because a DataTable can belong to only one DataSet, and
        ' these tables are added to dsInfosCheckList.
        temp = (dbAccess.executeRequeteSelect(requete.ToString)).Tables(0).Copy()

        If temp.Rows.Count > 0 Then
            listeIDLgne = New System.Text.StringBuilder
            ' Collects line ids as "5, 8, 9" for the certificate query's IN clause.
            For index As Integer = 0 To temp.Rows.Count - 1
                If listeIDLgne.Length > 0 Then listeIDLgne.Append(", ")
                listeIDLgne.Append(temp.Rows.Item(index).Item("IDLGNE"))
            Next

            If listeIDLgne.Length <> 0 Then
                requete.Remove(0, Len(requete.ToString))

                requete.Append("SELECT IDDOCPARENT as IDLGNE, LIBELLE, IDCERTIFICATION ")
                requete.Append("FROM CERTIF_LGNE INNER JOIN CERTIFICATION ON CERTIF_LGNE.IDCERTIF = CERTIFICATION.IDCERTIFICATION WHERE CERTIF_LGNE.IDdocparent IN (" & listeIDLgne.ToString & ")")

                dtCertificat = (dbAccess.executeRequeteSelect(requete.ToString)).Tables(0).Copy()
            End If

            For index As Integer = 0 To temp.Rows.Count - 1
                requete.Remove(0, Len(requete.ToString))
                ' A line without an inspection list gets every default INSPECTIONE entry, with its
                ' default value used as both the value and the default.
                If TypeOf (temp.Rows(index).Item("IDINSPECTIONLISTPN")) Is DBNull Then
                    'inspection list by default
                    requete.Append("SELECT LIBELLE, VALEURDEF ")
                    requete.Append("FROM INSPECTIONE ")
                    Total = (dbAccess.executeRequeteSelect(requete.ToString)).Tables(0).Copy()
                    For Each drE As DataRow In Total.Rows
                        drTmp = dtCheckList.NewRow()
                        drTmp.Item("IDLGNE") = temp.Rows(index).Item("IDLGNE")
                        drTmp.Item("LIBELLE") = drE.Item("LIBELLE")
                        drTmp.Item("VALEUR") = drE.Item("VALEURDEF")
                        drTmp.Item("VALEURDEF") = drE.Item("VALEURDEF")
                        dtCheckList.Rows.Add(drTmp)
                    Next
                Else
                    'Inspection list with value:
                    requete.Append("SELECT INSPECTIONE.NEUTRE, INSPECTIONE.LIBELLE, RESULTATINSPECTIONE.VALEUR, INSPECTIONE.VALEURDEF ")
                    requete.Append("FROM RESULTATINSPECTIONE ")
                    requete.Append("LEFT OUTER JOIN INSPECTIONE ON RESULTATINSPECTIONE.IDINSPECTION = INSPECTIONE.IDINSPECTION ")
                    requete.Append("WHERE (RESULTATINSPECTIONE.IDINSPECTIONLIST = " & temp.Rows(index).Item("IDINSPECTIONLISTPN") & ")")
                    Total = (dbAccess.executeRequeteSelect(requete.ToString)).Tables(0).Copy()
                    For Each drE As DataRow In Total.Rows
                        drTmp = dtCheckList.NewRow()
                        drTmp.Item("IDLGNE") = temp.Rows(index).Item("IDLGNE")
                        drTmp.Item("LIBELLE") = drE.Item("LIBELLE")
                        drTmp.Item("VALEUR") = drE.Item("VALEUR")
                        ' For a neutral question, the default shown is the NA constant instead of
                        ' the stored default.
                        If Converter.ConvertDBNull(drE.Item("NEUTRE"), False) Then
                            drTmp.Item("VALEURDEF") = TalvoVia.Constantes.InspectionList.QuestionValues.NA
                        Else
                            drTmp.Item("VALEURDEF") = drE.Item("VALEURDEF")
                        End If
                        dtCheckList.Rows.Add(drTmp)

                    Next
                End If

            Next index
        End If
        temp.TableName = "INFOSRECEPTION"
        dtCheckList.TableName = "QUESTION"
        ' CERTIFICATION is added even when no line was found, as the empty table created at the
        ' start.
        dtCertificat.TableName = "CERTIFICATION"

        dsInfosCheckList.Tables.Add(temp)
        dsInfosCheckList.Tables.Add(dtCheckList)
        dsInfosCheckList.Tables.Add(dtCertificat)

        DSInfosSitePrint = Third.CSite.getInfosPrint(Me.dbAccess, Me.IDSite)
        dsInfosCheckList.Tables.Add(DSInfosSitePrint.TBL_INFOSSITE_PRINT.Copy())
        Return dsInfosCheckList
    End Function
    ''' <summary>
    ''' Returns the sites assigned to the user, plus the site of this receipt even when the user is
    ''' not assigned to it, sorted by name. UNION removes the duplicate when both match.
    ''' </summary>
    Public Function getListeSites(ByVal IDUser As Integer) As DataSet
        Return dbAccess.executeRequeteSelect("SELECT TIERS.IDTIERS, TIERS.NOM " & _
                                            "FROM UTILISATEUR INNER JOIN " & _
                                            "UTILISATEURSITE ON UTILISATEURSITE.IDUTILISATEUR = UTILISATEUR.IDUTILISATEUR INNER JOIN " & _
                                            "TIERS ON TIERS.IDTIERS = UTILISATEURSITE.IDSITE " & _
                                            "WHERE UTILISATEUR.IDUTILISATEUR = " & IDUser & " UNION " & _
                                            "SELECT TIERS.IDTIERS, TIERS.NOM " & _
                                            "FROM RECE INNER JOIN " & _
                                            "TIERS ON TIERS.IDTIERS = RECE.IDSITE " & _
                                            "WHERE RECE.IDRECE = " & IDReception & _
                                            " ORDER BY TIERS.NOM ASC")

    End Function
    ''' <summary>
    ''' Recomputes the purchase order status from what is left on each selected order line.
    ''' AuMoinsUneRf stays True only when no line has quantity left, and AuMoinsUneCloture becomes
    ''' True when any line is over-received. With nothing left: over-receipt gives PO_CLOSED,
    ''' otherwise PO_CREPARTIE. With something left: any receipt gives PO_PARTRECEPTIONNE, otherwise
    ''' PO_CREATRANSPORT. Reminders are updated afterwards.
    ''' </summary>
    Private Sub MiseAJourStatutPO()
        'réinitialise le Statut
        Dim dsStatutPO As DataSet
        Dim AuMoinsUneRf As Boolean = True
        Dim AuMoinsUneCloture As Boolean = False

        ' Remaining equals the ordered quantity divided by the UOM factor (1 when missing) minus
        ' the base quantity on selected receipt lines without a discrepancy. For example, 10
        ' ordered at factor 2 with 3 received leaves 2.
        dsStatutPO = dbAccess.executeRequeteSelect("SELECT ISNULL(LGNCMDFOUR.QTE, 0) / ISNULL(UOMPN.VALEUR, 1) - " & _
                                                                    "(SELECT ISNULL(SUM(LGNE.QTEUOMBASE), 0) FROM LGNE WHERE LGNE.IDLGNCMDFOUR = LGNCMDFOUR.IDLGNCMDFOUR AND ISNULL(LGNE.DISCREPANCY, 0) <> 1 AND LGNE.SELECTION = 1) " & _
                                                                    "AS QTERESTANTE FROM LGNCMDFOUR LEFT JOIN UOMPN ON LGNCMDFOUR.IDUOM = UOMPN.IDUOM AND LGNCMDFOUR.IDREF = UOMPN.IDREF " & _
                                                                    "WHERE LGNCMDFOUR.IDCMDFOUR = " & IDCmdFournisseur & " AND LGNCMDFOUR.SELECTION = 1")



        ' A purchase order with no selected lines keeps both initial flags and so ends at
        ' PO_CREPARTIE.
        For i As Integer = 0 To dsStatutPO.Tables(0).Rows.Count - 1
            ' A remaining quantity of exactly 0 matches neither case and changes neither flag.
            Select Case Converter.ConvertDBNull(dsStatutPO.Tables(0).Rows(i).Item("QTERESTANTE"), 0)
                Case Is > 0
                    AuMoinsUneRf = False
                Case Is < 0
                    AuMoinsUneCloture = True
            End Select
        Next

        If AuMoinsUneRf AndAlso AuMoinsUneCloture Then
            dbAccess.executeRequeteAction("UPDATE CMDFOUR SET IDSTATUT = " & eStatutPO.PO_CLOSED & " WHERE IDCMDFOUR = " & IDCmdFournisseur)
        Else
            If AuMoinsUneRf = True Then
                dbAccess.executeRequeteAction("UPDATE CMDFOUR SET IDSTATUT = " & eStatutPO.PO_CREPARTIE & " WHERE IDCMDFOUR = " & IDCmdFournisseur)
            Else
                If Converter.ConvertDBNull(Me.dbAccess.executeRequeteSelectUnique("SELECT COUNT(IDRECE) FROM RECE WHERE IDCMDFOUR = " & IDCmdFournisseur), 0) > 0 Then
                    dbAccess.executeRequeteAction("UPDATE CMDFOUR SET IDSTATUT = " & eStatutPO.PO_PARTRECEPTIONNE & " WHERE IDCMDFOUR = " & IDCmdFournisseur)
                Else
                    dbAccess.executeRequeteAction("UPDATE CMDFOUR SET IDSTATUT = " & eStatutPO.PO_CREATRANSPORT & " WHERE IDCMDFOUR = " & IDCmdFournisseur)
                End If
            End If
        End If
        CPO.Execute_UpdateReminder(Me.dbAccess, Me.IDCmdFournisseur)
    End Sub


    ''' <summary>
    ''' Creates a receipt like SaveNew, but writes only the basic RECE columns (no source links,
    ''' supplier COC, or auto flag) and then the lines. It writes no packages, updates no statuses
    ''' and returns the new IDReception in m_id.
    ''' </summary>
    Public Function saveReintegration(ByVal IDUser As Integer) As RSReceipt.Erreur
        Dim requete As StringBuilder

        If DejaPresent() Then
            Throw New DuplicateNameException
        End If

        ' calcul de l'ID de la entrée en stock
        Tool.setAccesBD(dbAccess)
        IDReception = Tool.getFirstID("RECE", "IDRECE")

        ' numero de document
        requete = New StringBuilder
        If (IDNumDoc = 0) Then
            IDNumDoc = Tool.getFirstID("NUMDOC", "IDNUMDOC")
            requete = New StringBuilder
            requete.Append("INSERT INTO NUMDOC(IDNUMDOC, IDFORMAT, LIBELLE, [USER], DATE, idsoustypedoc) VALUES(")
            requete.Append(IDNumDoc).Append(", ")
            requete.Append(IDFormat).Append(", """)
            requete.Append(escapeDQ(Numero)).Append(""", ")
            requete.Append(IDUser).Append(", """)
            requete.Append(DateTime.Now).Append(""", " & ESousTypeDoc.BD_Receipt & ")")
            dbAccess.executeRequeteAction(requete.ToString)
        End If
        ' ecriture de l'entree en stock
        requete = New StringBuilder
        requete.Append("INSERT INTO RECE(IDRECE, IDTRANS, IDCMDFOUR, IDCRITICITE, IDTYPEE, IDNUMDOC, IDSITE, ")
        requete.Append("NUMDOC, DATERECE, AWB, IM4IM5, DATEDOCDOUANE, NUMITEM, NUMBL, COMMENTAIRE, [USER], DATE) VALUES(")
        requete.Append(IDReception).Append(", ")
        requete.Append(IDTransitaire).Append(", ")
        requete.Append(IDCmdFournisseur).Append(", ")
        requete.Append(IDCriticite).Append(", ")
        requete.Append(IDTypeEntree).Append(", ")
        requete.Append(IDNumDoc).Append(", ")
        requete.Append(IDSite).Append(", """)
        requete.Append(escapeDQ(Numero)).Append(""", """)
        requete.Append(DateReception).Append(""", """)
        requete.Append(escapeDQ(AWB)).Append(""", """)
        requete.Append(escapeDQ(IM4IM5)).Append(""", """)
        requete.Append(DateDocDouane).Append(""", ")
        requete.Append(NumeroItem).Append(", """)
        requete.Append(escapeDQ(BL)).Append(""", """)
        requete.Append(escapeDQ(Commentaire)).Append(""", ")
        requete.Append(IDUser).Append(", """)
        requete.Append(DateTime.Now).Append(""")")
        dbAccess.executeRequeteAction(requete.ToString)

        ' ecriture des lignes de l'entree en stock
        EnregistreLignes(IDUser)

        Dim ErreurRetournee As New RSReceipt.Erreur
        ' Return valeur
        ErreurRetournee.m_id = IDReception
        Return ErreurRetournee

    End Function
    ''' <summary>
    ''' Pairs a save result with a certification object.
    ''' </summary>
    <Serializable()> Public Class RFRetour
        Public erreur As RSReceipt.Erreur
        Public certif As CCert
    End Class

    ''' <summary>
    ''' Sets the import document and customs date on several receipts at once, stamping user and
    ''' time. For ids 4 and 7 the list is "4,7": comparing a Nothing string with "" is equal in VB,
    ''' so no leading comma appears. Nothing is written when ImportDoc is empty.
    ''' </summary>
    Public Sub ChangeReceiptDetails(ByVal idReception As Integer(), ByVal ImportDoc As String, ByVal DateDocDouane As Date, ByVal idUser As Integer)
        Dim listeIDReception As String = Nothing
        For i As Integer = 0 To idReception.GetUpperBound(0)
            If listeIDReception <> "" Then
                listeIDReception += ","
            End If
            listeIDReception += idReception(i).ToString
        Next
        Dim request As String
        If ImportDoc <> "" Then
            request = "UPDATE RECE SET IM4IM5=""" & escapeDQ(ImportDoc) & """,DATEDOCDOUANE=""" & DateDocDouane & """ , [USER]=" & idUser & ", [DATE]=""" & DateTime.Now & """ WHERE IDRECE IN (" & listeIDReception & ")"
            dbAccess.executeRequeteAction(request)
        End If

    End Sub
#End Region
#Region "Dropshipment"
    ''' <summary>
    ''' Reads the DROPSHIPMENT flag of the purchase order in IDCmdFournisseur, so that field must be
    ''' set first.
    ''' </summary>
    Private Function IsPODropShipment() As Boolean
        Dim requete As String = "SELECT DROPSHIPMENT FROM CMDFOUR WHERE IDCMDFOUR=" & IDCmdFournisseur
        Return (CType(dbAccess.executeRequeteSelectUnique(requete), Boolean))
    End Function
    ''' <summary>
    ''' Deletes the automatic delivery note found through GetIDDNAuto, and only for a dropship
    ''' order. Inside the If, auto is always False, since it is the negation of a True flag.
    ''' </summary>
    Private Sub DeleteDNAuto()
        Dim isdropshipment As Boolean = Me.IsPODropShipment()
        If isdropshipment Then
            Dim idDN As Integer = GetIDDNAuto()
            Dim auto As Boolean = Not isdropshipment
            Dim mydn As New CDelivery
            mydn.IDExpedition = idDN
            mydn.setAccesBD(dbAccess)
            mydn.del(auto)
        End If

    End Sub

    ''' <summary>
    ''' Fills the header and lines of this receipt from a delivery note. When flagDeclenchementAuto
    ''' is True the receipt is saved at once through SaveNew, with SaveOnlyRF False. Otherwise it
    ''' stays in memory only.
    ''' </summary>
    Public Sub CreateFromDN(ByRef Expedition As CDelivery, ByVal idUser As Integer, ByVal flagDeclenchementAuto As Boolean, ByRef listDocAuto() As Object, Optional ByVal infosFromDNManual As CRFFromDNManualInfos = Nothing)
        m_AutoGenerate = flagDeclenchementAuto
        CreateGeneralInfosFromDN(Expedition, infosFromDNManual)

        CreateLineFromDN(Expedition, idUser, infosFromDNManual)
        If flagDeclenchementAuto Then
            Dim ErrorReturn As RSReceipt.Erreur = SaveNew(idUser, listDocAuto, False, Expedition)
            Dim desc As New DescriptionDocAuto
            desc.m_numero = Me.Numero
            desc.m_typeDocAuto = TypeDocAuto.RF
        End If
    End Sub

    ''' <summary>
    ''' Resyncs an existing receipt with its delivery note, and only when the stored AUTOGENERATE is
    ''' nonzero. Only the header is rebuilt before SaveModified, so the existing Lignes are saved as
    ''' they are. m_AutoGenerate is set before the check, even when the method then exits.
    ''' </summary>
    Public Sub ModifyFromDN(ByRef Expedition As CDelivery, ByVal idUser As Integer, ByRef listDocAuto() As Object, ByVal flagDeclenchementAuto As Boolean)
        m_AutoGenerate = flagDeclenchementAuto
        Dim request As String = "SELECT AUTOGENERATE FROM RECE WHERE IDRECE = " & Me.IDReception
        Dim autogen As Integer = CType(dbAccess.executeRequeteSelectUnique(request), Integer)
        If autogen = 0 Then
            ' Pas de dropshipment. La création (donc modif DN singl) de DN ne doit pas
            ' déclencher la modification de sa réception associée car elle n'est pas auto
            Exit Sub
        End If
        CreateGeneralInfosFromDN(Expedition, Nothing)
        SaveModified(idUser, listDocAuto, Expedition)

    End Sub

    ''' <summary>
    ''' Builds the header from a delivery note with site, entry type and store supplied by the
    ''' caller, and with no purchase order. A new receipt takes its next number from the site's
    ''' receipt format, which must exist exactly once. An existing receipt keeps its stored number
    ''' through GetNumdocInfos.
    ''' </summary>
    Private Sub CreateGeneralInfosFromDNManual(expedition As CDelivery, infos As CRFFromDNManualInfos)
        isDnManuel = True

        IDSite = infos.idSite
        IDTypeEntree = infos.idTypee
        DateReception = expedition.DateExpedition
        DateDocDouane = expedition.DateDocDouane
        IM4IM5 = expedition.EX1EUR1
        IDTransitaire = expedition.IDTransitaire
        If expedition.AWB Is Nothing Then
            AWB = ""
        Else
            AWB = expedition.AWB
        End If
        Dim numtmp As String, dsTemp As DataSet, dtyp As CDocType
        If IDReception = 0 Then
            dtyp = New CDocType()
            dtyp.setDBAccess(dbAccess)
            dsTemp = dtyp.getFormatSubTypeDoc("ORD", "BD_Receipt", IDSite)
            ' Anything other than exactly one format row stops the build with an exception.
            If dsTemp.Tables.Count <> 1 OrElse dsTemp.Tables(0).Rows.Count <> 1 Then
                Throw New Exception("" & vbCr & "++++++++++++++++++++" & vbCr & "Erreur dans la récupération du format dans méthode CreateGeneralInfosFromDN de la classe CReceipt:" & vbCr & "++++++++++++++++++++")
            End If
            Dim f As Integer = dsTemp.Tables(0).Rows(0).Item("IDFORMAT")
            numtmp = dtyp.getNextDocNumber(f, False)
            Numero = numtmp
            IDFormat = f
        Else
            Dim numdocTemp As DataSet = GetNumdocInfos()
            IDNumDoc = numdocTemp.Tables(0).Rows(0).Item("IDNUMDOC")
            Numero = numdocTemp.Tables(0).Rows(0).Item("NUMDOC")
        End If
        IDCriticite = expedition.IDCriticite

        ' The comment embeds the delivery note number and the note's own comment.
        Dim comment As String = "***   This receipt form has been generated automatically from the delivery note " & expedition.NumeroBL & "   *** :" & expedition.Commentaire
        Commentaire = comment
        BL = ""
        If expedition.m_COCEnclosed Is Nothing Then
            m_SupplierCOCNum = ""
        Else
            m_SupplierCOCNum = expedition.m_COCEnclosed
        End If
    End Sub

    ''' <summary>
    ''' Values a caller supplies when a receipt is built from a delivery note without a purchase
    ''' order: the site, the receiving store as id and as display text, and the entry type.
    ''' </summary>
    <Serializable()> Public Class CRFFromDNManualInfos
        Public idSite As Integer
        Public idStore As Integer
        Public idTypee As Integer
        Public Store As String
    End Class

    ''' <summary>
    ''' With manual infos, the work is delegated to CreateGeneralInfosFromDNManual. Otherwise the
    ''' purchase order is the one CRequisition finds for the note's customer order: it supplies the
    ''' order id, number and site, while the note supplies dates, import document, forwarder, AWB,
    ''' criticality and COC. Numbering follows the same new-or-existing rule as the manual path.
    ''' </summary>
    Private Sub CreateGeneralInfosFromDN(ByRef Expedition As CDelivery, infosFromDNManual As CRFFromDNManualInfos)
        Dim expectedseq As Integer
        If Not infosFromDNManual Is Nothing Then
            CreateGeneralInfosFromDNManual(Expedition, infosFromDNManual)
        Else
            expectedseq = CRequisition.GetIDPOFromIntersiteCmd(Expedition.IDCmdClient, dbAccess)
            Dim po As New CPO
            po.setAccesBD(dbAccess)
            po.IDPO = expectedseq
            po.getInfosPO()
            IDCmdFournisseur = expectedseq
            NumCmdFournisseur = po.Numero
            DateReception = Expedition.DateExpedition
            DateDocDouane = Expedition.DateDocDouane
            IM4IM5 = Expedition.EX1EUR1
            ' The entry type is fixed at 1 on this path, where the manual path takes it from the
            ' caller.
            IDTypeEntree = 1
            IDTransitaire = Expedition.IDTransitaire
            If Expedition.AWB Is Nothing Then
                AWB = ""
            Else
                AWB = Expedition.AWB
            End If
            IDSite = po.IDSite
            Dim numtmp As String
            Dim dsTemp As DataSet
            If IDReception = 0 Then
                Dim dtyp As New CDocType
                dtyp.setDBAccess(dbAccess)
                dsTemp = dtyp.getFormatSubTypeDoc("ORD", "BD_Receipt", IDSite)

                If dsTemp.Tables.Count <> 1 OrElse dsTemp.Tables(0).Rows.Count <> 1 Then
                    Throw New Exception("" & vbCr & "++++++++++++++++++++" & vbCr & "Erreur dans la récupération du format dans méthode CreateGeneralInfosFromDN de la classe CReceipt:" & vbCr & "++++++++++++++++++++")
                End If
                Dim f As Integer = dsTemp.Tables(0).Rows(0).Item("IDFORMAT")
                numtmp = dtyp.getNextDocNumber(f, False)
                Numero = numtmp
                IDFormat = f
            Else

                Dim numdocTemp As DataSet = GetNumdocInfos()
                IDNumDoc = numdocTemp.Tables(0).Rows(0).Item("IDNUMDOC")
                Numero = numdocTemp.Tables(0).Rows(0).Item("NUMDOC")

            End If
            IDCriticite = Expedition.IDCriticite

            Dim comment As String = "***   This receipt form has been generated automatically from the delivery note " & Expedition.NumeroBL & "   *** :" & Expedition.Commentaire
            Commentaire = comment
            BL = ""
            If Expedition.m_COCEnclosed Is Nothing Then
                m_SupplierCOCNum = ""
            Else
                m_SupplierCOCNum = Expedition.m_COCEnclosed
            End If

        End If
    End Sub

    ''' <summary>
    ''' Holds one row of the order-line query in CreateLineFromDN until CreateLineFromDNline copies
    ''' it onto a receipt line.
    ''' </summary>
    Private Class clgnDNToRF
        Public idligne As Integer
        Public iddevise As Integer
        Public idcond As Integer
        Public iduom As Integer
        Public prixunitaire As Decimal
        ''' <summary>
        ''' Stored as Decimal and converted with Convert.ToInt32 when assigned to a line.
        ''' </summary>
        Public iddepotReception As Decimal
        Public qte As Decimal
        Public m_qteARecevoir As Decimal
        Public m_DepotForReception As String
        Public amdt As String
        Public csn As String
        Public tsn As String
        Public cso As String
        Public tso As String
    End Class

    Private Class LgnsQte
        Public idlgns As Integer
        Public qte As Decimal
        Public Sub New(idlgns As Integer, qte As Decimal)
            Me.qte = qte
            Me.idlgns = idlgns
        End Sub
    End Class


    ''' <summary>
    ''' Builds receipt lines from the selected lines of a delivery note. For each, it queries the
    ''' ordering data reached through the outgoing line and the customer order line's origin, which
    ''' leads to the purchase order line. Each result row becomes one receipt line. A selected line
    ''' with no result row throws. On the manual path the store comes from the caller, and every
    ''' line is finally deselected.
    ''' </summary>
    Private Sub CreateLineFromDN(ByRef Expedition As CDelivery, ByVal IDUser As Integer, infosFromDNManual As CRFFromDNManualInfos)

        If Expedition.Lignes Is Nothing Then Exit Sub
        For i As Integer = 0 To Expedition.Lignes.GetUpperBound(0)

            Dim flagHasPriority As Boolean = True
            If Expedition.Lignes(i).Selection AndAlso flagHasPriority Then
                Dim stringAddon As String = (" and lgns.idlgns = " & Expedition.Lignes(i).IDLigne)

                ' qteuomexptoreceive divides the shipped quantity by the part's factor for UOM 1
                ' (1 when missing). For example, 6 shipped at factor 2 gives 3 to receive.
                Dim request As String = "select isnull(lgncmdfour.idlgncmdfour, 0) as idlgncmdfour, " &
                    "lgns.iduom, sum(lgns.qte) as qte, (sum(lgns.qte)/isnull(uompn.valeur,1)) as qteuomexptoreceive,   " &
                    "lgne.idcond, lgne.iddevise, lgne.prix as prixunit, lgncmdfour.iddepotrece as iddepotrece, lgne.amdt, lgne.csn, lgne.tsn, lgne.cso, lgne.tso, " &
                    "TIERS.CODE + ' - ' + TIERS.NOM AS DEPOTRECE, CAST(LGNCMDCLIENT.DROPSHIPMENT AS BIT) AS DROPSHIPMENT " &
                    "from exp left join lgnexpclient on lgnexpclient.idexp = exp.idexp " &
                    "left join lgns on lgns.idlgns = lgnexpclient.idlgns " &
                    "left join es on es.idlgns = lgns.idlgns " &
                    "left join lgne on lgne.idlgne = es.idlgne " &
                    "left join uompn on uompn.idref = lgns.idref and uompn.iduom = 1 " &
                    "left join lgncmdclient on lgncmdclient.idlgncmdclient = lgnexpclient.idlgncmdclient " &
                    "left join lgncmdclient as lgncmdclient2 on lgncmdclient2.idlgncmdclient = lgncmdclient.idlgnorigine " &
                    "left join lgncmdfour on lgncmdfour.idlgncmdclient = lgncmdclient2.idlgncmdclient " &
                    "left join tiers on tiers.idtiers = lgncmdfour.iddepotrece " &
                    "where exp.idexp = " & Expedition.IDExpedition & stringAddon & _
                    " group by lgncmdclient.idlgncmdclient, lgns.iduom, lgncmdclient.qte, lgns.qteuombase, uompn.valeur, " & _
                    "lgne.idcond, lgne.iddevise, lgne.prix, lgncmdfour.iddepotrece, tiers.code, tiers.nom, lgncmdclient.dropshipment, lgncmdfour.idlgncmdfour, lgne.amdt, lgne.csn, lgne.tsn, lgne.cso, lgne.tso "

                Dim ds As DataSet = dbAccess.executeRequeteSelect(request)
                If ds.Tables(0).Rows.Count > 0 Then

                    For j As Integer = 0 To ds.Tables(0).Rows.Count - 1

                        Dim cvt As New CConvert

                        Dim temp As New clgnDNToRF

                        ' These columns are assigned without a DBNull fallback, so a null value in
                        ' any of them raises a cast error.
                        temp.idligne = ds.Tables(0).Rows(j).Item("IDLGNCMDFOUR")
                        temp.iddevise = ds.Tables(0).Rows(j).Item("IDDEVISE")
                        temp.idcond = ds.Tables(0).Rows(j).Item("IDCOND")
                        temp.iduom = ds.Tables(0).Rows(j).Item("IDUOM")
                        temp.prixunitaire = ds.Tables(0).Rows(j).Item("PRIXUNIT")
                        temp.qte = ds.Tables(0).Rows(j).Item("QTE")
                        temp.m_qteARecevoir = ds.Tables(0).Rows(j).Item("QTEUOMEXPTORECEIVE")
                        If infosFromDNManual Is Nothing Then
                            temp.iddepotReception = cvt.ConvertDBNull(ds.Tables(0).Rows(j).Item("IDDEPOTRECE"), 0)
                            temp.m_DepotForReception = cvt.ConvertDBNull(ds.Tables(0).Rows(j).Item("DEPOTRECE"), "")
                        Else
                            temp.iddepotReception = infosFromDNManual.idStore
                            temp.m_DepotForReception = infosFromDNManual.Store
                        End If
                        temp.amdt = cvt.ConvertDBNull(ds.Tables(0).Rows(j).Item("amdt"), "")
                        temp.csn = cvt.ConvertDBNull(ds.Tables(0).Rows(j).Item("csn"), "")
                        temp.tsn = cvt.ConvertDBNull(ds.Tables(0).Rows(j).Item("tsn"), "")
                        temp.cso = cvt.ConvertDBNull(ds.Tables(0).Rows(j).Item("cso"), "")
                        temp.tso = cvt.ConvertDBNull(ds.Tables(0).Rows(j).Item("tso"), "")

                        CreateLineFromDNline(Expedition.Lignes(i), temp)

                    Next

                Else
                    Throw New Exception("Erreur à la récupération des infos lignes de commande associées à une DN dropshipment")
                End If
            End If
        Next

        If Not infosFromDNManual Is Nothing Then
            For i As Integer = 0 To Lignes.Count - 1
                Lignes(i).Selection = False
            Next
        End If

    End Sub


    ''' <summary>
    ''' Appends one receipt line built from a delivery note line and its ordering data. Lines
    ''' without a part are skipped. A delivery note line already modified maps to the existing
    ''' receipt line found from its outgoing line; any other gets IDLigne 0 and is created on save.
    ''' The storage location is the first one returned for the part and depot, so at least one must
    ''' exist.
    ''' </summary>
    Private Sub CreateLineFromDNline(ByRef ligneDN As CLigneDelivery, ByRef ligneTemp As clgnDNToRF)
        If ligneDN.IDPN = 0 Then Exit Sub
        If Lignes Is Nothing Then
            ReDim Lignes(0)
        Else
            ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
        End If
        Dim index As Integer = Lignes.GetUpperBound(0)

        Lignes(index) = New CLigneReceipt
        Dim IDLigneLgne As Integer
        If ligneDN.m_FlagHasBeenModified Then
            IDLigneLgne = ligneDN.GetIDLgnEFromLgnSortie()
        Else
            IDLigneLgne = 0
        End If

        Lignes(index).IDLigne = IDLigneLgne

        Lignes(index).IDLgnsDropShipment = ligneDN.IDLigne
        Lignes(index).IDPN = ligneDN.IDPN
        Lignes(index).Rang = ligneDN.Rang
        Lignes(index).RangParent = 0
        Lignes(index).IDLigneCmdFour = ligneTemp.idligne
        Lignes(index).IDConditionCommande = ligneTemp.idcond
        Lignes(index).IDConditionRecu = ligneDN.m_IDCondExpediee
        Lignes(index).IDUOMCommande = ligneTemp.iduom

        Lignes(index).AMDT = ligneTemp.amdt
        Lignes(index).CSN = ligneTemp.csn
        Lignes(index).TSN = ligneTemp.tsn
        Lignes(index).CSO = ligneTemp.cso
        Lignes(index).TSO = ligneTemp.tso

        Lignes(index).IDUOMReception = ligneDN.IDUOMExpedition
        Lignes(index).Selection = True
        Lignes(index).PN = ligneDN.PN
        Lignes(index).Description = ligneDN.Description
        ' The received quantity is the converted quantity to receive, while the ordered quantity
        ' below is the raw shipped sum.
        Lignes(index).QteRecue = ligneTemp.m_qteARecevoir

        Lignes(index).setAccesBD(dbAccess)
        ' getUOM runs once the reception UOM is set and before price, serial and depot are filled.
        Lignes(index).getUOM()

        Lignes(index).QteCommandee = ligneTemp.qte
        Lignes(index).PrixUnitaire = ligneTemp.prixunitaire
        Lignes(index).IDDevise = ligneTemp.iddevise
        Lignes(index).SN = ligneDN.SN
        Lignes(index).BN = ligneDN.BN
        Lignes(index).DateFab = ligneDN.DateFab
        Lignes(index).DateSortie = ligneDN.DateSortie
        Lignes(index).DatePeremption = ligneDN.DatePeremption
        ' Convert.ToInt32 on a Decimal rounds to the nearest even integer at .5. The depot ids
        ' here are whole numbers.
        Lignes(index).IDDepot = Convert.ToInt32(ligneTemp.iddepotReception)
        Lignes(index).Depot = ligneTemp.m_DepotForReception
        Dim dsLocalisation As DataSet = CPN.GetLocalisationFromDepotAndPN(Lignes(index).IDPN, Convert.ToInt32(ligneTemp.iddepotReception), dbAccess)
        Lignes(index).IDLocalisation = CInt(dsLocalisation.Tables(0).Rows(0).Item("IDLOCALISATION"))
        Lignes(index).Localisation = (CType(dsLocalisation.Tables(0).Rows(0).Item("LIBELLE"), String))
        If Not ligneDN.Certif Is Nothing Then
            Lignes(index).Certif = ligneDN.Certif.Copy()
        End If
        Lignes(index).Certif.isFromOtherTable = True
    End Sub

    ''' <summary>
    ''' Returns the stored document id and number of this receipt. Anything other than exactly one
    ''' row throws, with the request text in the message.
    ''' </summary>
    Private Function GetNumdocInfos() As DataSet
        Dim request As String
        request = "SELECT IDNUMDOC, NUMDOC FROM [RECE] WHERE IDRECE=" & Me.IDReception

        Dim ds As New DataSet
        ds = dbAccess.executeRequeteSelect(request)
        If ds.Tables.Count <> 1 OrElse ds.Tables(0).Rows.Count <> 1 Then
            Throw New Exception("++++++++++++++++++++" & vbCr & "Error in GetNumdocInfos of Class CReceipt:" & vbCr & "REQUEST=" & request & vbCr & "++++++++++++++++++++")
        End If

        Return ds
    End Function

    ''' <summary>
    ''' Loads a delivery note's header and lines, then builds a receipt from it without saving,
    ''' using the caller's manual infos.
    ''' </summary>
    Public Sub CreateNewFromDN(ByVal idExpedition As Integer, ByVal IDUser As Integer, ByVal infosFromDNManual As CRFFromDNManualInfos)
        Dim DN As New CDelivery
        DN.setAccesBD(dbAccess)
        DN.IDExpedition = idExpedition
        DN.getGeneralInfos("DELIVERY_PN", IDUser)
        CreateFromDN(DN, IDUser, False, Nothing, infosFromDNManual)
    End Sub

#End Region

#Region "PicturesInfos"
    ''' <summary>
    ''' Result of getPhotosInfos: the line's files after filtering, plus the serial, batch, internal
    ''' number and condition label shown with them.
    ''' </summary>
    <Serializable()> Public Structure sPicturesInfos
        Public list As List(Of CFileInfos_SPM)
        Public sn As String
        Public bn As String
        Public [in] As String
        Public cond As String
        Public lgne As String
    End Structure

#End Region

End Class
