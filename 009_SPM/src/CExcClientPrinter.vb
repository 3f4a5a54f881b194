''' <summary>
''' Builds the print data for a customer exchange order and supplies the export name, folder, title
''' and send-info saving that the CPrinterInfos base class expects. getDataset copies the header and
''' line tables from the form's order into a typed print DataSet, then fills label columns:
''' standard-data labels, the customer's code and name from the billing-customer cache, and totals
''' read from the form's text boxes. It loads the delivery address on first use and keeps it on the
''' order, then appends the site header block and the site print infos. saveInfosEnvoi stores the
''' send details against the document id through rs_ExchangeClient.
''' </summary>
Public Class CExcClientPrinter
    Inherits CPrinterInfos
    Dim m_frm As FRM_ExcClient
    Dim m_exc As TalvoVia.CExcClient

    Public Sub New(ByVal frm As FRM_ExcClient, ByVal doc As TalvoVia.IRepairDoc)
        MyBase.New(doc)
        m_frm = frm
        ' m_exc is the form's EXC object taken at construction, so getDataset's reads through
        ' m_frm.EXC and through m_exc reach the same order unless the form swaps EXC afterwards.
        m_exc = frm.EXC
    End Sub

    Public Overrides Function getDataset() As System.Data.DataSet
        Dim ds As New TalvoVia.DTS_Exc_PrintFlatStock
        Dim libTiers As String
        Dim codeTiers As String

        ' The header and line rows are merged first because every later assignment writes into
        ' Rows(0); an empty table here makes those casts throw.
        ds.TBL_EXC_CMDCLIENT.Merge(m_frm.EXC.Dataset.TBL_EXC_CMDCLIENT)
        ds.TBL_EXC_LGNCMDCLIENT.Merge(m_frm.EXC.Ligne.TBL_EXC_LGNCMDCLIENT)
        ' Only the first line row gets the incoterm label, taken from m_exc.Line.
        DirectCast(ds.TBL_EXC_LGNCMDCLIENT.Rows(0), TalvoVia.DTS_Exc_PrintFlatStock.TBL_EXC_LGNCMDCLIENTRow).INCOTERM = DonneesStandard.getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.INCOTERM, m_exc.Line.IDINCOTERM)
        DirectCast(ds.TBL_EXC_CMDCLIENT.Rows(0), TalvoVia.DTS_Exc_PrintFlatStock.TBL_EXC_CMDCLIENTRow).CRITICITE = DonneesStandard.getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.CRITICITE, m_exc.CMD.IDCRITICITE)


        ' The lookup's codeTiers and libTiers are written into the header row next, so the lookup
        ' is expected to fill them; they stay Nothing if it does not.
        SPM_Core.CacheTools.Tiers.CCacheTiers.GetInstance(SPM_Core.CacheTools.Tiers.CCacheTiers.typeReload.OnlyOnLoad, TalvoVia.RSCache.typeCacheTiers.CLIENT_BILLING, False, False).SearchById(m_exc.CMD.IDTIERS_CUSTOMER, codeTiers, libTiers, Nothing)
        DirectCast(ds.TBL_EXC_CMDCLIENT.Rows(0), TalvoVia.DTS_Exc_PrintFlatStock.TBL_EXC_CMDCLIENTRow).CODE = codeTiers
        DirectCast(ds.TBL_EXC_CMDCLIENT.Rows(0), TalvoVia.DTS_Exc_PrintFlatStock.TBL_EXC_CMDCLIENTRow).NOM = libTiers
        DirectCast(ds.TBL_EXC_CMDCLIENT.Rows(0), TalvoVia.DTS_Exc_PrintFlatStock.TBL_EXC_CMDCLIENTRow).DEVISE = DonneesStandard.getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.DEVISE, m_exc.CMD.IDCURRENCY)
        DirectCast(ds.TBL_EXC_CMDCLIENT.Rows(0), TalvoVia.DTS_Exc_PrintFlatStock.TBL_EXC_CMDCLIENTRow).TITRE = m_frm.Strat.getTitlePrint.ToUpper
        DirectCast(ds.TBL_EXC_CMDCLIENT.Rows(0), TalvoVia.DTS_Exc_PrintFlatStock.TBL_EXC_CMDCLIENTRow).TVA = DonneesStandard.getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.TVA, m_exc.CMD.IDTVA)
        ' CDec parses the text with the current culture; an empty or non-numeric box raises
        ' InvalidCastException and stops the whole dataset build.
        DirectCast(ds.TBL_EXC_CMDCLIENT.Rows(0), TalvoVia.DTS_Exc_PrintFlatStock.TBL_EXC_CMDCLIENTRow).TVAVALUE = CDec(m_frm.tbx_Tva.Text)
        DirectCast(ds.TBL_EXC_CMDCLIENT.Rows(0), TalvoVia.DTS_Exc_PrintFlatStock.TBL_EXC_CMDCLIENTRow).TOTALTTC = CDec(m_frm.tbx_TotalTva.Text)
        DirectCast(ds.TBL_EXC_CMDCLIENT.Rows(0), TalvoVia.DTS_Exc_PrintFlatStock.TBL_EXC_CMDCLIENTRow).TOTALHT = CDec(m_frm.tbx_Total.Text)
        ' Loaded once and kept on the order, so later prints reuse the same delivery data.
        If m_exc.AddressDelivery Is Nothing Then m_exc.AddressDelivery = rs_ExchangeClient.getCoordLivraison(m_exc.IDDocument)

        ds.TBL_InfoLivraison.Merge(m_exc.AddressDelivery.TBL_InfoLivraison)

        Dim dtcartouche As TalvoVia.DTS_CoordOutletForPrint.TBL_VCOORD_OUTLET_FOR_PRINTDataTable = CPrinter.getTblCartouche(m_exc.CMD.IDOUTLET)
        ' The site header block is merged only when the site has a row for it.
        If dtcartouche.Rows.Count > 0 Then
            ds.TBL_VCOORD_OUTLET_FOR_PRINT.Merge(dtcartouche)
        End If
        ' The table is copied because a DataTable can belong to only one DataSet at a time.
        ds.Tables.Add(rs_Site.getInfosPrint(m_exc.CMD.IDOUTLET).Tables(0).Copy)
        Return ds

    End Function

    Public Overrides Function getExportName() As String
        Return m_frm.EXC.CMD.NUMDOC
    End Function

    Public Overrides Function getFolderName() As String
        Return ("ExchangeReq")
    End Function

    Protected Overrides Function getTitle() As String
        Return m_frm.Text
    End Function

    Public Overrides Sub saveInfosEnvoi()
        ' A new CExcClient is built from the document id and given only the send info, rather than
        ' passing m_exc.
        Dim exc As New TalvoVia.CExcClient(Me.Doc.IDDocument)
        exc.InfosEnvoi = Doc.InfosEnvoi
        rs_ExchangeClient.saveInfosEnvoi(exc, User.IDUser)
    End Sub
End Class
