' Server-side service for goods receipts: each public method opens the shared connection, hands it
' to a domain object (usually CReceipt) or runs a SQL statement directly, then closes the
' connection before returning the result. Writes that span several statements (receipt entries,
' certifications, saves, deletions, detail changes) run inside one transaction on that connection,
' committed on success and rolled back before the exception is rethrown. SaveNew and SaveModified
' first ask the receipt whether saving is possible and report problems through an Erreur object
' rather than an exception. getTraceability and EnregistreCertifications use their own CDBAccess
' instance instead of the shared field.
Imports DRADEREX_DBTools
Imports PeldeRex

Public Class RSReceipt
    Inherits RSSPM

    <Serializable()> _
    Public Enum TypeErreur
        NotUniqueSerialNumber
        DiscrepancyNumberAlsoUsed
        CreationDNAuto
        PartsAlreadySent
        ' Names used by the receipt form (FRM_RECEIPT), by the error rows each one reads.
        SerialNumExistant = DiscrepancyNumberAlsoUsed
        NumSerieUsed = NotUniqueSerialNumber
        CreationDNAutoFromRF = CreationDNAuto
        ReturnToVendorForbidden = PartsAlreadySent
    End Enum

    <Serializable()> _
    Public Enum TypeDocAuto
        DN
        RF
    End Enum

    <Serializable()> _
    Public Structure sAvailableForSale
        Dim idLgne As Integer
        Dim Available As Boolean
    End Structure

    <Serializable()> _
    Public Class DescriptionDocAuto
        Public m_typeDocAuto As TypeDocAuto
        Public m_numero As String
    End Class

    <Serializable()> _
    Public Class Erreur
        Public m_type As TypeErreur
        Public m_id As Integer
        Public m_docAutoList() As DescriptionDocAuto

        ''' <summary>
        ''' Grows the array by exactly one slot per call and stores a new DescriptionDocAuto holding
        ''' copies of the two fields, so later changes to newDescr do not reach the list. From
        ''' Nothing the array becomes one element at index 0; with three elements the new one lands
        ''' at index 3.
        ''' </summary>
        Public Sub AddNewDocAuto(ByRef newDescr As DescriptionDocAuto)
            If Me.m_docAutoList Is Nothing Then
                Me.m_docAutoList = New DescriptionDocAuto(0) {}
            Else
                ReDim Preserve Me.m_docAutoList(0 To Me.m_docAutoList.GetUpperBound(0) + 1)
            End If

            Me.m_docAutoList(Me.m_docAutoList.GetUpperBound(0)) = New DescriptionDocAuto
            Me.m_docAutoList(Me.m_docAutoList.GetUpperBound(0)).m_numero = newDescr.m_numero
            Me.m_docAutoList(Me.m_docAutoList.GetUpperBound(0)).m_typeDocAuto = newDescr.m_typeDocAuto
        End Sub
    End Class

    <Serializable()> _
    Public Enum typeCertifications
        QTN
        RFQ
        REQ
        PO
        RF
        DN
        RRQ
        RO
        FER
        EO
    End Enum



    ''' <summary>
    ''' Filled by getTraceability: DataSource lists the shipments that drew on the line, the other
    ''' fields come from the stock query, and all stay zero or empty when that query returns no row.
    ''' </summary>
    <Serializable()> _
    Public Class CTraceabilityResultObject
        Public DataSource As DataSet
        Public StockQty As Decimal
        Public BookedQty As Decimal
        Public DispoQty As Decimal
        Public ReceivedQty As Decimal
        Public realStockQty As Decimal
        Public sumLgne As Decimal
        Public sumLgns As Decimal
        Public BaseUom As String
    End Class


    ''' <summary>
    ''' Shared by almost every method; each call opens it and closes it before returning, so no
    ''' connection stays open between calls.
    ''' </summary>
    Dim dbAccess As New CDBAccess
    ''' <summary>
    ''' Its connection is reassigned by whichever method uses it (del, EnregistreCertifications)
    ''' just before calling getFirstID.
    ''' </summary>
    Dim Tool As New CTools

    Public Sub saveDiscrepancyEdit(ByVal dts As dts_discrepancyManager)
        Dim rc As New CReceipt

        rc.setAccesBD(dbAccess)

        dbAccess.openBase()
        rc.saveDiscrepancyEdit(dts)
        dbAccess.closeBase()
    End Sub

    Public Sub saveUnpacking(ByVal idUser As Integer, ByVal dts As dts_unpacking)
        Dim rc As New CReceipt

        rc.setAccesBD(dbAccess)

        dbAccess.openBase()
        rc.saveUnpacking(idUser, dts)
        dbAccess.closeBase()

    End Sub

    Public Function getUnpacking(ByVal idSite As Integer, ByVal PO As String) As CDatasetBinarySerializer
        Dim dts As dts_unpacking
        Dim rc As New CReceipt

        rc.setAccesBD(dbAccess)

        dbAccess.openBase()
        dts = rc.getUnpacking(idSite, PO)
        dbAccess.closeBase()

        Return New CDatasetBinarySerializer(dts)

    End Function


    Public Function getCertifForIdlgne(ByVal idlgne As Integer) As CCert
        Dim lgne As New CLigneReceipt

        lgne.IDLigne = idlgne
        lgne.setAccesBD(dbAccess)
        dbAccess.openBase()
        lgne.getCertifications(CLigneReceipt.eCertifFrom.RECE)

        dbAccess.closeBase()

        Return lgne.Certif.Copy()
    End Function

    Public Function isSerialNumberUserInStock(ByVal SN As String, ByVal idlgne As Integer, ByVal idRef As Integer) As Boolean
        Dim recep As New CReceipt
        recep.setAccesBD(dbAccess)
        dbAccess.openBase()
        Dim result As Boolean = recep.IsSerialNumberUsedInStock(SN, idlgne, idRef)
        dbAccess.closeBase()

        Return result
    End Function


    Public Sub saveReceiptEntry(ByVal idUser As Integer, ByVal c As CReceipt.CReceiptEntry)
        Dim r As New CReceipt

        r.setAccesBD(dbAccess)

        dbAccess.openBase()
        ' The transaction must be set on dbAccess before the CReceipt call so that every statement
        ' saveReceiptEntry runs is part of it; any exception rolls all of them back.
        dbAccess.transaction = dbAccess.connection.BeginTransaction()
        Try
            r.saveReceiptEntry(idUser, c)
            dbAccess.CommitTransaction()
        Catch ex As Exception
            dbAccess.RollBackTransaction()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try


    End Sub


    Public Function getReceiptEntryResult(ByVal idlgne As Integer) As CReceipt.CReceiptEntry
        Dim r As New CReceipt
        Dim res As CReceipt.CReceiptEntry
        r.setAccesBD(dbAccess)

        dbAccess.openBase()

        res = r.getReceiptEntryResult(idlgne)

        dbAccess.closeBase()

        Return res
    End Function



    ''' <summary>
    ''' Finds the first physically date for unreceived parts
    ''' </summary>
    ''' <param name="idpo">Id PO</param>
    ''' <returns>a date or null</returns>
    Public Function getPhysicallyDate(ByVal idpo As Integer) As Date
        ' MIN over only the rows where less than the ordered quantity was received, so fully
        ' received lines never affect the result.
        Dim req As String
        Dim cv As New CConvert

        req = "select min(datephysically) from vreminder where idcmdfour = " & idpo & " and qtereceived < qte"
        dbAccess.openBase()

        ' When no line remains open the aggregate returns NULL; the Nothing fallback, once stored
        ' in a Date, becomes Date.MinValue rather than a null.
        Dim result As Date = cv.ConvertDBNull(dbAccess.executeRequeteSelectUnique(req, -1), Nothing)

        dbAccess.closeBase()


        Return result


    End Function


    Public Function getListe(ByVal modeloading As PeldeRex.eModeLoading, Optional ByVal ligneFiltre As DataSet = Nothing, Optional ByVal filtreManuel As String = "") As CListResult
        Dim r As New CReceipt
        Dim lgnefiltre As List(Of DataRow)
        Dim result As CListResult
        dbAccess.openBase()

        Dim drfiltre As DataRow

        ' When no filter DataSet is given, lgnefiltre stays Nothing and is passed on as such;
        ' otherwise only the rows of its first table are used.
        If ligneFiltre IsNot Nothing Then
            lgnefiltre = New List(Of DataRow)
            For Each drfiltre In ligneFiltre.Tables(0).Rows
                lgnefiltre.Add(drfiltre)
            Next
        End If

        dbAccess.openBase()
        r.setAccesBD(dbAccess)
        result = r.getListe(modeloading, lgnefiltre, filtreManuel)
        dbAccess.closeBase()

        Return result
    End Function


    Public Function GetPhotosInfos(ByVal idlgne As Integer, ByVal withPN As Boolean) As CReceipt.sPicturesInfos
        Dim r As New CReceipt
        Dim result As CReceipt.sPicturesInfos
        r.setAccesBD(dbAccess)
        dbAccess.openBase()
        result = r.getPhotosInfos(idlgne, withPN)
        dbAccess.closeBase()

        Return result
    End Function

    ''' <summary>
    ''' Convert.ToSingle turns True into 1 and False into 0, which is the literal written into the
    ''' SQL statement.
    ''' </summary>
    Public Sub setAvailableForSale(ByVal idlgne As Integer, ByVal availableForSale As Boolean)
        dbAccess.openBase()
        dbAccess.executeRequeteAction("update lgne set availableforsale = " & Convert.ToSingle(availableForSale) & " where idlgne = " & idlgne, -1)
        dbAccess.closeBase()
    End Sub

    ''' <summary>
    ''' Each item opens and closes its own connection with no surrounding transaction, so if item
    ''' three fails, items one and two remain updated.
    ''' </summary>
    Public Sub setAvailableForSale(ByVal list As List(Of sAvailableForSale))
        For Each i In list
            setAvailableForSale(i.idLgne, i.Available)
        Next
    End Sub

    Public Function getTracabilityKit(ByVal idlgne As Integer) As CTracaResult_RF

        ' setDBAccess must come after openBase and before load, because load reads through that
        ' open connection.
        Dim traca As New CTracaResult_RF(idlgne)
        dbAccess.openBase()
        traca.setDBAccess(dbAccess)
        traca.load()
        dbAccess.closeBase()
        Return traca

    End Function


    ''' <summary>
    ''' Only loads the deletion description for the RF; True means CDeleter2 returned a process,
    ''' i.e. the new deletion path applies to this document.
    ''' </summary>
    Public Function useNewDelete(idRF As Integer) As Boolean

        Dim d As New CDeleter2(Of CDeleteDoc_RF)

        Dim docret As CProcess = d.load(idRF)

        Return docret IsNot Nothing

    End Function


    Public Function getElementsToDelete(idRF As Integer) As CProcess
        Dim d As New CDeleter2(Of CDeleteDoc_RF)
        Return d.load(idRF)
    End Function


    ''' <summary>
    ''' Each entry of the ArrayList is converted to Integer by the For Each loop; every load result,
    ''' including Nothing, is added, so the output has one entry per input id in the same order.
    ''' </summary>
    Public Function getElementsToDelete(idRFs As ArrayList) As List(Of CProcess)
        Dim d As New CDeleter2(Of CDeleteDoc_RF)
        Dim lst As New List(Of CProcess)
        Dim iddoc As Integer
        Dim resp As CProcess

        For Each iddoc In idRFs
            resp = d.load(iddoc)
            lst.Add(resp)
        Next

        Return lst


    End Function

    ''' <summary>
    ''' No connection is opened here; CDeleter2 handles the deletion itself.
    ''' </summary>
    Sub DeleteDocument(idRF As Integer)

        Dim d As New CDeleter2(Of CDeleteDoc_RF)

        d.delete(idRF)
    End Sub


    ''' <summary>
    ''' Returns the receipt (idRece) that owns the given receipt line.
    ''' </summary>
    Public Function getIdByIdLgne(ByVal idlgne As Integer) As Integer
        Dim req As String

        req = "select idRece from lgne where idlgne = " & idlgne
        Dim result As Integer

        dbAccess.openBase()

        result = dbAccess.executeRequeteSelectUnique(req, -1)

        dbAccess.closeBase()

        Return result

    End Function


    Public Function getTraceability(ByVal idlgne As Integer) As CTraceabilityResultObject
        Dim ds As DataSet
        Dim stocks As DataSet
        Dim cvt As New CConvert
        ' A separate CDBAccess is used for both queries, so this method does not touch the shared
        ' connection.
        Dim dbacc As New CDBAccess
        ' Shipments that consumed this receipt line: line -> es link -> selected outgoing line
        ' (lgns.selection = 1) -> customer shipment line -> shipment, oldest shipment first.
        Dim req As String = "select exp.idexp, exp.numdoc, lgns.qteuombase as qte, lgns.rang, exp.dateexp from lgne inner join es on es.idlgne = lgne.idlgne inner join lgns on lgns.idlgns = es.idlgns and lgns.selection = 1 "
        req &= "inner join lgnexpclient on lgnexpclient.idlgns = lgns.idlgns inner join exp on exp.idexp = lgnexpclient.idexp "
        req &= "where lgne.idlgne = " & idlgne & " order by dateexp"
        dbacc.openBase()
        ds = dbacc.executeRequeteSelect(req, -1)
        dbacc.closeBase()


        ' Grouping by the line's own columns yields at most one row per line; left joins keep the
        ' row even when nothing has shipped or no lgnedispo row exists.
        req = "select lgne.qteuombase as qteReceived, isnull(qtestockuombase, 0) as qteStock, isnull(qtereserveuombase,0) as qteRese, isnull(qtedispouombase,0) as qteDispo, uom.libelle as uombase, "
        ' realqteStock is the received quantity minus the selected outgoing quantities, e.g.
        ' received 10 with two selected lgns of 3 and 2 gives 5.
        req &= "(lgne.qteuombase - sum(isnull(lgns.qteuombase,0))) as realqteStock, "
        ' sumLgne adds lgne.qteuombase once per joined row, so in the example above (two lgns
        ' rows) it is 20, while sumLgns is 5.
        req &= " sum(isnull(lgne.qteuombase,0)) as sumLgne, sum(isnull(lgns.qteuombase, 0)) as sumLgns "
        req &= "from lgne "
        req &= "left join es on es.idlgne = lgne.idlgne left join lgns on lgns.idlgns = es.idlgns and lgns.selection = 1 "
        req &= "left join lgnedispo on lgnedispo.idlgne = lgne.idlgne  "
        req &= "left join ref on ref.idref = lgne.idref  "
        req &= "left join uom on uom.iduom = ref.iduombase  "
        req &= "where lgne.idlgne = " & idlgne & " "
        req &= "group by lgne.qteuombase, lgnedispo.QTESTOCKUOMBASE, lgnedispo.QTERESERVEUOMBASE, lgnedispo.QTEDISPOUOMBASE, uom.libelle"

        dbacc.openBase()
        stocks = dbacc.executeRequeteSelect(req, -1)
        dbacc.closeBase()

        Dim result As New CTraceabilityResultObject
        result.DataSource = ds


        ' A missing line gives zero rows; every figure then falls back to 0 and the unit to an
        ' empty string.
        If stocks.Tables(0).Rows.Count <> 0 Then
            result.StockQty = cvt.ConvertDBNull(stocks.Tables(0).Rows(0)("qteStock"), 0)
            result.BookedQty = cvt.ConvertDBNull(stocks.Tables(0).Rows(0)("qteRese"), 0)
            result.DispoQty = cvt.ConvertDBNull(stocks.Tables(0).Rows(0)("qteDispo"), 0)
            result.ReceivedQty = cvt.ConvertDBNull(stocks.Tables(0).Rows(0)("qteReceived"), 0)
            result.BaseUom = cvt.ConvertDBNull(stocks.Tables(0).Rows(0)("uombase"), "")
            result.realStockQty = cvt.ConvertDBNull(stocks.Tables(0).Rows(0)("realqteStock"), 0)
            result.sumLgne = cvt.ConvertDBNull(stocks.Tables(0).Rows(0)("sumLgne"), 0)
            result.sumLgns = cvt.ConvertDBNull(stocks.Tables(0).Rows(0)("sumLgns"), 0)
        Else
            result.StockQty = 0
            result.BookedQty = 0
            result.DispoQty = 0
            result.ReceivedQty = 0
            result.BaseUom = ""
            result.realStockQty = 0
            result.sumLgne = 0
            result.sumLgns = 0
        End If

        Return result
    End Function


    ''' <summary>
    ''' Replaces all certifications of one document line: deletes the existing rows for idLigne,
    ''' then inserts one row per element. A Nothing array therefore only clears them. The elements
    ''' are late-bound objects read by property name (IDCertificationLigne, IDCertification,
    ''' Fichier, idTiersFour, idTrace, DateCertif).
    ''' </summary>
    Public Sub EnregistreCertifications(ByVal certifications() As Object, ByVal typeCertif As typeCertifications, ByVal idLigne As Integer, ByVal idUser As Integer, Optional ByVal insertId As Boolean = True)
        Dim IdField As String
        Dim tableName As String
        Dim dbAccess As New CDBAccess
        Dim cvt As New CConvert
        Dim req As String

        ' Each document type maps to its certification table and the column holding the line id;
        ' e.g. RF gives certifLgne keyed by idLgne.
        Select Case typeCertif
            Case typeCertifications.DN
                tableName = "certifLgns"
                IdField = "idLgns"
            Case typeCertifications.PO
                tableName = "certifLgnCmdFour"
                IdField = "idLgnCmdFour"
            Case typeCertifications.QTN
                tableName = "certifLgnDevisClient"
                IdField = "idLgnDevisClient"
            Case typeCertifications.REQ
                tableName = "certifLgnCmdClient"
                IdField = "idLgnCmdClient"
            Case typeCertifications.RF
                tableName = "certifLgne"
                IdField = "idLgne"
            Case typeCertifications.RFQ
                tableName = "certifLgnDevisFour"
                IdField = "idLgnDevisFour"
            Case typeCertifications.RRQ
                tableName = "rep_certiflgncmdclient"
                IdField = "idrep_lgncmdclient"
            Case typeCertifications.FER
                tableName = "exc_certiflgncmdclient"
                IdField = "idexc_lgncmdclient"
            Case typeCertifications.EO
                tableName = "exc_certiflgncmdfour"
                IdField = "idexc_lgncmdfour"

        End Select


        ' Delete and inserts share one transaction, so a failed insert also restores the rows just
        ' deleted.
        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction()


        Try
            dbAccess.executeRequeteAction("DELETE FROM " & tableName & " WHERE " & IdField & " = " & idLigne, -1)

            If Not certifications Is Nothing Then
                For i As Integer = 0 To certifications.GetUpperBound(0)
                    If insertId Then
                        ' The shared Tool is pointed at this method's local connection so
                        ' getFirstID runs inside the same transaction.
                        Tool.setAccesBD(dbAccess)
                        ' The key column is "id" followed by the table name, e.g. idcertifLgne for
                        ' certifLgne; the new id is written back into the element.
                        certifications(i).IDCertificationLigne = Tool.getFirstID(tableName, "id" & tableName)
                    End If

                    req = "INSERT INTO " & tableName & "("
                    If insertId Then req &= "id" & tableName & ", "
                    req &= "IDCERTIF, " & IdField & ", FICHIER, idTiersFour, idtrace, DateCertif, [USER], DATE) VALUES("
                    If insertId Then req += certifications(i).IDCertificationLigne & ", "
                    ' Single quotes in the file name are doubled so the value stays inside its
                    ' string literal; ToDbId and ValueToDbString turn the optional supplier and
                    ' trace ids into numbers or a null-like fallback.
                    req += "" & CInt(certifications(i).IDCertification) & ", " & _
                    "" & idLigne & ", " & _
                    "'" & Replace(certifications(i).Fichier, "'", "''") & "', " & _
                    "" & CConvert.ValueToDbString(ToDbId(certifications(i).idTiersFour), 0) & ", " & _
                    "" & CConvert.ValueToDbString(ToDbId(certifications(i).idTrace), 0) & ", "
                    If certifications(i).dateCertif IsNot Nothing Then
                        ' The date is parsed with the current culture and rewritten as MM/dd/yyyy,
                        ' so the stored value does not depend on the caller's format.
                        req &= "'" & Format(Date.Parse(certifications(i).DateCertif), "MM/dd/yyyy") & "', "
                    Else
                        req &= "null, "
                    End If

                    req &= "" & idUser & ", " & _
                    "'" & DateTime.Now & "') "
                    dbAccess.executeRequeteAction(req, -1)
                Next
            End If
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try
    End Sub

    ''' <summary>
    ''' Leaves Nothing and DBNull untouched so the caller's fallback applies; any other value goes
    ''' through CInt, e.g. "12" becomes 12.
    ''' </summary>
    Private Shared Function ToDbId(ByVal value As Object) As Object
        If value Is Nothing OrElse IsDBNull(value) Then
            Return value
        End If
        Return CInt(value)
    End Function

    Public Function getListeTrace() As DataSet
        Dim req As String
        Dim ds As DataSet

        req = "select trace.idtrace, trace.trace from trace"

        dbAccess.openBase()

        ds = dbAccess.executeRequeteSelect(req, -1)

        dbAccess.closeBase()

        Return ds

    End Function

    Public Function getInspectionLignesListDefaut() As DataSet
        Dim req As String
        Dim ds As DataSet

        dbAccess.openBase()
        ' Default inspection checklist: only active items, with a null NEUTRE reported as 0.
        req = "SELECT INSPECTIONE.IDINSPECTION, INSPECTIONE.LIBELLE, INSPECTIONE.VALEURDEF, ISNULL(INSPECTIONE.NEUTRE, 0) AS NEUTRE, ACTIF FROM INSPECTIONE where actif = 1"
        ds = dbAccess.executeRequeteSelect(req, -1)
        dbAccess.closeBase()
        Return ds
    End Function
    Public Function getInspectionLignesList(ByVal IDInspectionList As Integer) As DataSet
        Dim req As String
        Dim ds As DataSet

        dbAccess.openBase()
        ' Although the join is a left join, the WHERE clause on resultatinspectione keeps only
        ' inspection items that have a result in the given list.
        req = "select inspectione.idinspection, inspectione.libelle, inspectione.valeurdef, isnull(inspectione.neutre, 0) as neutre from inspectione left join resultatinspectione on resultatinspectione.idinspection = inspectione.idinspection where resultatinspectione.idinspectionlist = " & IDInspectionList & ""
        ds = dbAccess.executeRequeteSelect(req, -1)
        dbAccess.closeBase()
        Return ds
    End Function

    ''' <summary>
    ''' Returns an Erreur holding one DN document numbered "100", built through AddNewDocAuto.
    ''' </summary>
    Public Function Essai() As Erreur
        Dim descr As New DescriptionDocAuto
        Dim result As Erreur = New Erreur

        descr.m_numero = "100"
        descr.m_typeDocAuto = TypeDocAuto.DN

        result.AddNewDocAuto(descr)
        Return result
    End Function

    'Renvoie la liste des réceptions
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet
        Dim reception As New CReceipt
        Dim ds As New DataSet

        dbAccess.openBase()
        reception.setAccesBD(dbAccess)
        ds = reception.getListe(Spread, Filtre, IDUser, DisplayAll)
        dbAccess.closeBase()

        Return ds
    End Function

    'Retourne les informations générales de la réception dont l'IDReception est passé en paramètre
    Public Function getGeneralInfos(ByVal IDReception As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CReceipt
        Dim Reception As New CReceipt
        ' The id must be set before getGeneralInfos, which fills this same object; the populated
        ' object is returned.
        Reception.IDReception = IDReception

        dbAccess.openBase()
        Reception.setAccesBD(dbAccess)
        Reception.getGeneralInfos(Spread, IDUser)
        dbAccess.closeBase()

        Return Reception
    End Function

    Public Function getInspectionListInfos(ByVal IDInspectionList As Integer) As CInspectionList
        Dim InspectionList As New CInspectionList
        InspectionList.IDInspectionList = IDInspectionList

        dbAccess.openBase()
        InspectionList.setAccesBD(dbAccess)
        ' The 'R' character is passed to CInspectionList.getInfos as its loading mode.
        InspectionList.getInfos("R"c)
        dbAccess.closeBase()

        Return InspectionList
    End Function


    'Retourne les informations sur les lignes de la réception
    Public Function getInfosLigneFromExcOrd(ByVal IDExcFour As Integer, ByVal spread As String, ByVal idUser As Integer) As CLigneReceipt()
        Dim reception As New CReceipt
        ' Same pattern as the following getInfosLigne* methods: set the source id on a new
        ' CReceipt, let its loader fill Lignes, and return that array.
        reception.IDExc_CmdFour = IDExcFour

        dbAccess.openBase()
        reception.setAccesBD(dbAccess)
        reception.getInfosLigneFromExcOrd(spread, idUser)
        dbAccess.closeBase()

        Return reception.Lignes
    End Function


    Public Function getInfosLigneFromRepOrd(ByVal IDCmdFour As Integer, ByVal spread As String, ByVal idUser As Integer) As CLigneReceipt()
        Dim reception As New CReceipt
        reception.IDREP_CmdFour = IDCmdFour

        dbAccess.openBase()
        reception.setAccesBD(dbAccess)
        reception.getInfosLigneFromRepOrd(spread, idUser)
        dbAccess.closeBase()

        Return reception.Lignes
    End Function

    ''' <summary>
    ''' Retrieves information on Kit Work Order, for Receipt of Forward (Make KIT)
    ''' </summary>
    ''' <param name="idWO">The Work Order to retrieve</param>
    ''' <param name="spread">Spread</param>
    ''' <param name="idUser">User that ask</param>
    ''' <returns>List of lines for the Receipt document</returns>
    ''' <remarks></remarks>
    Public Function getInfosLigneFromWorkOrder(ByVal nbKit As Integer, ByVal idWO As Integer, ByVal spread As String, ByVal idUser As Integer, _
                                               Optional ByVal kits As KIT.CKITMaking_KITList = Nothing) As CLigneReceipt()
        Dim reception As New CReceipt
        ' The kit list, when supplied, is passed through unchanged to the CReceipt loader together
        ' with nbKit.
        reception.IDKit_WorkOrder = idWO

        dbAccess.openBase()
        reception.setAccesBD(dbAccess)
        reception.getInfosLigneFromWorkOrder(nbKit, spread, idUser, kits)
        dbAccess.closeBase()

        Return reception.Lignes
    End Function

    'Retourne les informations sur les lignes de la réception
    Public Function getInfosLigneFromExcClient(ByVal idExc As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CLigneReceipt()
        Dim reception As New CReceipt
        ' The id goes into IDCmdFournisseur, the same property getInfosLignes and
        ' getInfosLigneFromRepReq set; the loader called decides how it is interpreted.
        reception.IDCmdFournisseur = idExc

        dbAccess.openBase()
        reception.setAccesBD(dbAccess)
        reception.getInfosLigneFromExcClient(Spread, IDUser)
        dbAccess.closeBase()

        Return reception.Lignes
    End Function

    Public Function getInfosLigneFromRepReq(ByVal IDCmdClient As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CLigneReceipt()
        Dim reception As New CReceipt
        reception.IDCmdFournisseur = IDCmdClient

        dbAccess.openBase()
        reception.setAccesBD(dbAccess)
        reception.getInfosLigneFromRepReq(Spread, IDUser)
        dbAccess.closeBase()

        Return reception.Lignes
    End Function

    'Retourne les informations sur les lignes de la réception
    Public Function getInfosLignes(ByVal IDCmdFour As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CLigneReceipt()
        Dim reception As New CReceipt
        reception.IDCmdFournisseur = IDCmdFour

        dbAccess.openBase()
        reception.setAccesBD(dbAccess)
        reception.getInfosLigne(Spread, IDUser)
        dbAccess.closeBase()

        Return reception.Lignes
    End Function

    'Retourne les informations sur les colis de la réception
    Public Function getInfosColis(ByVal IDReception As Integer, ByVal Spread As String, ByVal IDUser As Integer) As CPackage()
        Dim reception As New CReceipt
        reception.IDReception = IDReception

        dbAccess.openBase()
        reception.setAccesBD(dbAccess)
        reception.getInfosColis(Spread, IDUser)
        dbAccess.closeBase()

        Return reception.Colis
    End Function

    Public Function getPNInfos(ByVal IDPN() As Integer, ByVal IDDepot As Integer) As CLigneReceipt()
        Dim Reception As New CReceipt

        dbAccess.openBase()
        Reception.setAccesBD(dbAccess)
        Reception.getPNInfos(IDPN, IDDepot)
        dbAccess.closeBase()

        Return Reception.Lignes
    End Function

    'Enregistre la réception dans la base de données
    Public Function SaveNew(ByVal reception As CReceipt, ByRef IDNumDoc As Integer, ByVal IDUser As Integer, ByRef DocAuto() As Object, ByVal SaveOnlyRF As Boolean) As Erreur
        Dim err As Erreur


        dbAccess.openBase()

        reception.setAccesBD(dbAccess)

        ' The check runs before any transaction is opened; when it fails the connection is closed
        ' and its Erreur is returned without writing anything.
        If Not reception.IsSavingPossible(err, SaveOnlyRF) Then
            dbAccess.closeBase()
            Return err
        End If

        dbAccess.transaction = dbAccess.connection.BeginTransaction

        Try
            ' DocAuto is passed by reference, so the documents created automatically during the
            ' save reach the caller.
            err = reception.SaveNew(IDUser, DocAuto, SaveOnlyRF, Nothing)
            'new numdoc 
            IDNumDoc = reception.IDNumDoc
            ' A positive m_id is the new receipt's id and commits the transaction; zero or below
            ' rolls it back and the Erreur is still returned.
            If err.m_id > 0 Then
                'réception enregistrée
                reception.IDReception = err.m_id 'modifie l'ID de la réception
                dbAccess.transaction.Commit()
            Else
                'echec 
                dbAccess.transaction.Rollback()
            End If

        Catch ex As DuplicateNameException

            ' A duplicate-name failure is reported as an Erreur with m_id 0 instead of an
            ' exception; a new Erreur is created if SaveNew never returned one.
            dbAccess.transaction.Rollback()

            If err Is Nothing Then
                err = New Erreur
            End If

            err.m_id = 0
            'n° de bordereau existe déjà
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

        Return err
    End Function

    Public Function SaveModified(ByVal reception As CReceipt, ByRef IDNumDoc As Integer, ByVal IDUser As Integer, ByRef listDocAuto() As Object) As Erreur
        Dim err As Erreur

        dbAccess.openBase()

        reception.setAccesBD(dbAccess)


        ' The check is called with True, the same flag SaveNew passes when only the RF is saved.
        If Not reception.IsSavingPossible(err, True) Then
            'save possible => self update : save modified possible too
            dbAccess.closeBase()
            Return err
        Else
            ' The connection is closed and reopened before the transaction starts, so the save
            ' runs on a fresh connection instead of the one used for the check.
            dbAccess.closeBase()
            dbAccess.openBase()
        End If

        dbAccess.transaction = dbAccess.connection.BeginTransaction

        Try
            err = reception.SaveModified(IDUser, listDocAuto, Nothing)
            'new numdoc 
            IDNumDoc = reception.IDNumDoc
            ' Same rule as SaveNew: a positive m_id commits, otherwise the transaction is rolled
            ' back.
            If err.m_id > 0 Then
                'réception enregistrée
                reception.IDReception = err.m_id 'modifie l'ID de la réception
                dbAccess.transaction.Commit()
            Else
                'echec 
                dbAccess.transaction.Rollback()
            End If

        Catch ex As DuplicateNameException

            dbAccess.transaction.Rollback()

            If err Is Nothing Then
                err = New Erreur
            End If

            err.m_id = 0
            'n° de bordereau existe déjà
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

        Return err
    End Function

    'Supprime la réception dont l'ID est passé en paramètre
    Public Function del(ByVal IDReception() As Integer) As Integer
        Dim result As ArrayList = New ArrayList
        Dim Reception As CReceipt
        Dim IDError As Integer

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        Tool.setAccesBD(dbAccess)

        Try
            For i As Integer = 0 To IDReception.GetUpperBound(0)
                Reception = New CReceipt
                Reception.IDReception = IDReception(i)
                Reception.setAccesBD(dbAccess)
                result = Reception.del()

                If Not result Is Nothing Then
                    If result.Count > 0 Then
                        'On a eu une erreur
                        If IDError = 0 Then
                            ' The session id is allocated only on the first failure and reused for
                            ' every later message in this call.
                            IDError = Tool.getFirstID("ERREUR", "IDSESSION")
                        End If

                        For j As Integer = 0 To result.Count - 1
                            ' Each message becomes one row (session, receipt id, text), with
                            ' double quotes in the text doubled inside the double-quoted literal.
                            dbAccess.executeRequeteAction("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(" & IDError & ", " & IDReception(i) & ", """ & Replace(result(j), """", """""") & """)", -1)
                        Next
                    End If
                End If

            Next
            ' The commit also covers the receipts deleted without error, so a partial failure does
            ' not undo the others.
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

        Return IDError * (-1)
    End Function

    Public Function getPrintInfosCheckList(ByVal IDReception As Integer) As DataSet
        Dim reception As New CReceipt
        Dim ds As New DataSet

        dbAccess.openBase()
        reception.setAccesBD(dbAccess)
        ds = reception.getPrintInfosCheckList(IDReception)
        dbAccess.closeBase()

        Return ds
    End Function

    Public Function getListeSites(ByVal IDUser As Integer, ByVal IDReception As Integer) As DataSet
        Dim result As DataSet
        Dim reception As New CReceipt

        reception.IDReception = IDReception
        dbAccess.openBase()
        reception.setAccesBD(dbAccess)
        result = reception.getListeSites(IDUser)
        dbAccess.closeBase()

        Return result
    End Function

    ''' <summary>
    ''' All receipts in the array are updated inside one transaction, so either every one gets the
    ''' new import document and customs date or none does.
    ''' </summary>
    Public Sub ChangeReceiptDetails(ByVal idReception() As Integer, ByVal ImportDoc As String, ByVal DateDocDouane As Date, ByVal idUser As Integer)
        Dim r As New CReceipt

        dbAccess.openBase()
        dbAccess.transaction = dbAccess.connection.BeginTransaction
        r.setAccesBD(dbAccess)
        Try
            r.ChangeReceiptDetails(idReception, ImportDoc, DateDocDouane, idUser)
            dbAccess.transaction.Commit()
        Catch ex As Exception
            dbAccess.transaction.Rollback()
            Throw ex
        Finally
            dbAccess.closeBase()
        End Try

    End Sub

    ''' <summary>
    ''' Runs without a transaction; the returned CReceipt holds whatever CreateNewFromDN built from
    ''' the shipment and the manual details.
    ''' </summary>
    Public Function CreateNewFromDN(ByVal idExpedition As Integer, ByVal IDUser As Integer, ByVal infosFromDNManual As CReceipt.CRFFromDNManualInfos) As CReceipt
        Dim r As New CReceipt
        dbAccess.openBase()
        r.setAccesBD(dbAccess)
        r.CreateNewFromDN(idExpedition, IDUser, infosFromDNManual)
        dbAccess.closeBase()

        Return r
    End Function

    Public Function IsRFFromPOIntersiteWithDS(ByVal IDCmdFournisseur As Integer) As Boolean
        Dim req As String
        Dim result As Boolean

        dbAccess.openBase()
        req = "SELECT DROPSHIPMENT FROM CMDFOUR WHERE IDCMDFOUR=" & IDCmdFournisseur
        ' The DROPSHIPMENT column of the purchase order is converted to Boolean, so any nonzero
        ' value gives True.
        result = dbAccess.executeRequeteSelectUnique(req, -1)
        dbAccess.closeBase()

        Return result
    End Function

    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function

End Class
