''' <summary>
''' Builds the print data for a supplier exchange order and supplies its export name, folder, title
''' and send-info saving as overrides of CPrinterInfos. getDataset merges the order header and lines
''' from the form into a typed print DataSet and fills the supplier's code and name from the
''' supplier cache, the form title, the total parsed from the form, and condition and currency
''' labels on the first line. It loads the delivery, invoice, repair and forwarder data on first use
''' and caches them on the order. It also adds the forwarder's name, the site header, the status
''' user's mail and initials, and site print infos. The title depends on whether the order is linked
''' with ECR.
''' </summary>
Public Class CExcFourPrinter
    Inherits CPrinterInfos

    Dim m_frm As FRM_ExcFour

    Dim m_exc As TalvoVia.CExcFour

    Public Sub New(ByRef frm As FRM_ExcFour, ByVal doc As TalvoVia.IRepairDoc)
        MyBase.New(doc)
        m_frm = frm
        ' The form's EO object is kept so getDataset reads and caches related data on the same
        ' order the form shows.
        m_exc = m_frm.EO
    End Sub

    Public Overrides Function getDataset() As System.Data.DataSet
        Dim codeTiers As String
        Dim ds As New TalvoVia.DTS_Exc_PrintEO
        ' Later assignments index Rows(0) of both tables, so each needs at least one row.
        ds.TBL_EXC_CMDFOUR.Merge(m_frm.EO.Dataset.TBL_EXC_CMDFOUR)
        ds.TBL_EXC_LGNCMDFOUR.Merge(m_frm.EO.Ligne.TBL_EXC_LGNCMDFOUR)
        Dim libTiers As String
        SPM_Core.CacheTools.Tiers.CCacheTiers.GetInstance(SPM_Core.CacheTools.Tiers.CCacheTiers.typeReload.OnlyOnLoad, TalvoVia.RSCache.typeCacheTiers.FOURNISSEUR, False, False).SearchById(m_exc.CMD.IDTIERS_FOUR, codeTiers, libTiers, Nothing)
        DirectCast(ds.TBL_EXC_CMDFOUR.Rows(0), TalvoVia.DTS_Exc_PrintEO.TBL_EXC_CMDFOURRow).CODE = codeTiers
        DirectCast(ds.TBL_EXC_CMDFOUR.Rows(0), TalvoVia.DTS_Exc_PrintEO.TBL_EXC_CMDFOURRow).NOM = libTiers
        DirectCast(ds.TBL_EXC_CMDFOUR.Rows(0), TalvoVia.DTS_Exc_PrintEO.TBL_EXC_CMDFOURRow).TITRE = m_frm.getTitleHeader.ToUpper
        DirectCast(ds.TBL_EXC_CMDFOUR.Rows(0), TalvoVia.DTS_Exc_PrintEO.TBL_EXC_CMDFOURRow).TOTALHT = CDec(m_frm.tbx_Total.Text)
        ' Both condition columns use the COND label list; only the first line row gets these
        ' labels.
        DirectCast(ds.TBL_EXC_LGNCMDFOUR.Rows(0), TalvoVia.DTS_Exc_PrintEO.TBL_EXC_LGNCMDFOURRow).COND = DonneesStandard.getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.COND, m_exc.Line.IDCOND)
        DirectCast(ds.TBL_EXC_LGNCMDFOUR.Rows(0), TalvoVia.DTS_Exc_PrintEO.TBL_EXC_LGNCMDFOURRow).CONDRECEIVING = DonneesStandard.getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.COND, m_exc.Line.IDCONDRECEIVING)
        DirectCast(ds.TBL_EXC_LGNCMDFOUR.Rows(0), TalvoVia.DTS_Exc_PrintEO.TBL_EXC_LGNCMDFOURRow).DEVISE = DonneesStandard.getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.DEVISE, m_exc.Line.IDDEVISE)

        ' Each of these four blocks is fetched by document id only when still Nothing, then kept
        ' on the order so a second print skips the calls.
        If m_exc.AddressDelivery Is Nothing Then m_exc.AddressDelivery = rs_ExchangeFour.getCoordLivraison(m_exc.IDDocument)
        If m_exc.AddressInvoice Is Nothing Then m_exc.AddressInvoice = rs_ExchangeFour.getCoordFacturation(m_exc.IDDocument)
        If m_exc.AddressRepair Is Nothing Then m_exc.AddressRepair = rs_ExchangeFour.getCoordRepair(m_exc.IDDocument)
        If m_exc.Transitaire Is Nothing Then m_exc.Transitaire = rs_ExchangeFour.getInfosTransitaire(m_exc.IDDocument)

        ds.TBL_InfoLivraison.Merge(m_exc.AddressDelivery.TBL_InfoLivraison.Copy)
        ' The repair address has the delivery-address table shape, and its rows go into the
        ' separate TBL_InfoRepair table.
        ds.TBL_InfoRepair.Merge(m_exc.AddressRepair.TBL_InfoLivraison.Copy)
        ds.TBL_InfoFacturation.Merge(m_exc.AddressInvoice.TBL_InfoFacturation.Copy)
        ds.TBL_REP_INFOSTRANSITAIRE.Merge(m_exc.Transitaire.TBL_REP_INFOSTRANSITAIRECMDCLIENT.Copy)

        'récupération du nom du transitaire.
        Try
            ' Any exception while fetching the forwarder name is caught and ignored, leaving
            ' NOMSITE as merged and letting the print continue.
            If ds.TBL_REP_INFOSTRANSITAIRE.Rows.Count > 0 Then
                Dim iD As Integer
                iD = DirectCast(ds.TBL_REP_INFOSTRANSITAIRE.Rows(0), TalvoVia.DTS_Exc_PrintEO.TBL_REP_INFOSTRANSITAIRERow).IDTIERS_TRANSITAIRE
                ' An id of zero or below is treated as no forwarder, so no name lookup is made.
                If iD > 0 Then
                    Dim nom As String = webForwardAgent.getNameByID(iD)
                    DirectCast(ds.TBL_REP_INFOSTRANSITAIRE.Rows(0), TalvoVia.DTS_Exc_PrintEO.TBL_REP_INFOSTRANSITAIRERow).NOMSITE = nom
                End If


            End If
        Catch ex As Exception

        End Try

        ' The site header is merged whether or not it has rows.
        ds.TBL_VCOORD_OUTLET_FOR_PRINT.Merge(CPrinter.getTblCartouche(m_exc.CMD.IDSITE))

        ' Adds the mail and initials of the user who set the current status, once the order has one.
        If Not m_exc.CMD.IsIDUSER_STATUTNull Then ds.TBL.Merge(CPrinter.getMailAndInitiale(m_exc.CMD.IDUSER_STATUT))
        ' Copied because a DataTable can sit in only one DataSet.
        ds.Tables.Add(rs_Site.getInfosPrint(m_exc.CMD.IDSITE).Tables(0).Copy)
        Return ds
    End Function

    Public Overrides Function getExportName() As String
        Return (m_exc.CMD.NUMDOC)
    End Function


    Public Overrides Function getFolderName() As String
        Return "ExchangeOrder"
    End Function

    Protected Overrides Function getTitle() As String
        ' Orders not linked with ECR get the flat title; linked orders get the cost title.
        If Not m_exc.CMD.ISLINKEDWITHECR Then
            Return GetLocalStr("Title_ExcFourFlat")
        End If

        Return GetLocalStr("Title_ExcFourCost")
    End Function

    Public Overrides Sub saveInfosEnvoi()
        ' A fresh CExcFour is built from the document id and given only the send info before
        ' saving.
        Dim exc As New TalvoVia.CExcFour(Me.Doc.IDDocument)
        exc.InfosEnvoi = Doc.InfosEnvoi
        rs_ExchangeFour.saveInfosEnvoi(exc, User.IDUser)
    End Sub
End Class
