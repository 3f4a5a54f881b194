' Builds the typed DTS_Rep_PrintRO dataset that prints a repair order, plus its export name,
' folder and title. getDataset merges the order's header and line tables, then fills the rows with
' the repair shop's code and name from the tiers cache and with labels from standard data. It adds
' the delivery, invoice, repair and forwarder addresses, the site header, the entering user's
' details, the default contact and the site info. Addresses, forwarder and contacts are loaded
' through rs_RepairCmdFour only when missing and are stored back on the order, so a later call
' reuses them. saveInfosEnvoi stores the base document's send information.
Imports SPM_Core
Public Class CRepairOrderPrinter
    Inherits CPrinterInfos

    Private m_ro As TalvoVia.CRepairCmdFour

    Public Sub New(ByVal ro As TalvoVia.CRepairCmdFour, ByVal doc As TalvoVia.IRepairDoc)
        MyBase.New(doc)
        m_ro = ro
    End Sub

    Public Overrides Function getDataset() As DataSet
        Dim strNumTiers As String
        Dim ds As New TalvoVia.DTS_Rep_PrintRO
        Dim row As TalvoVia.DTS_Rep_PrintRO.TBL_VREP_LGN_PRINT_RORow

        ' Later steps write into Rows(0) of both merged tables, so the order must carry at least
        ' one header row and one line row.
        ds.TBL_REP_CMDFOUR.Merge(m_ro.Dataset.TBL_REP_CMDFOUR)
        ds.TBL_REP_LGNCMDFOUR.Merge(m_ro.Ligne.TBL_REP_LGNCMDFOUR)

        Dim ccachetiers As SPM_Core.CacheTools.Tiers.CCacheTiers = _
            SPM_Core.CacheTools.Tiers.CCacheTiers.GetInstance(SPM_Core.CacheTools.Tiers.CCacheTiers.typeReload.OnlyOnLoad, _
                                                     TalvoVia.RSCache.typeCacheTiers.no, _
                                                     False, False)
        Dim strNomTiers As String
        ' The values left in strNumTiers and strNomTiers after the cache search become the printed
        ' CODE and NOM of the repair shop.
        ccachetiers.SearchById(m_ro.CMD.IDTIERS_REPAIRSHOP, strNumTiers, _
                               strNomTiers, Nothing)
        CType(ds.TBL_REP_CMDFOUR.Rows(0), TalvoVia.DTS_Rep_PrintRO.TBL_REP_CMDFOURRow).CODE = strNumTiers
        'Récupération des informations du tiers
        CType(ds.TBL_REP_CMDFOUR.Rows(0), TalvoVia.DTS_Rep_PrintRO.TBL_REP_CMDFOURRow).NOM = strNomTiers
        ' The repair type label is set only when the line has a type id, while the criticality
        ' label is always looked up.
        If Not m_ro.Line.IsIDREPAIRTYPENull Then
            CType(ds.TBL_REP_LGNCMDFOUR.Rows(0), TalvoVia.DTS_Rep_PrintRO.TBL_REP_LGNCMDFOURRow).REPAIRTYPE = _
                DonneesStandard.getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.REPAIRTYPE, _
                                             m_ro.Line.IDREPAIRTYPE)
        End If
        CType(ds.TBL_REP_CMDFOUR.Rows(0), TalvoVia.DTS_Rep_PrintRO.TBL_REP_CMDFOURRow).CRITICITE = _
            DonneesStandard.getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.CRITICITE, _
                                             m_ro.CMD.IDCRITICITE)

        'Récupération des informations de livraison
        If m_ro.AddressDelivery Is Nothing Then
            ' Each of these four fetches runs only when the order lacks the data, and the result
            ' is kept on m_ro. All four must be set before the merges below read their tables.
            m_ro.AddressDelivery = rs_RepairCmdFour.getCoordLivraison(m_ro.IDDocument)
        End If

        'Récupération des informations de facturation
        If m_ro.AddressInvoice Is Nothing Then
            m_ro.AddressInvoice = rs_RepairCmdFour.getCoordFacturation(m_ro.IDDocument)
        End If

        'Récupérations des coordonnées du repair
        If m_ro.AddressRepair Is Nothing Then
            m_ro.AddressRepair = rs_RepairCmdFour.getCoordRepair(m_ro.IDDocument)
        End If

        'Récupération des informations du transitaire
        If m_ro.Transitaire Is Nothing Then
            m_ro.Transitaire = rs_RepairCmdFour.getInfosTransitaire(m_ro.IDDocument)
        End If

        'Copie les infos du REP
        ds.TBL_VREP_LGN_PRINT_RO.Merge(rs_RepairCmdFour.getLgnRoForPrint(m_ro.IDDocument).TBL_VREP_LGN_PRINT_RO)

        ds.TBL_InfoFacturation.Merge(m_ro.AddressInvoice.TBL_InfoFacturation)
        ds.TBL_InfoLivraison.Merge(m_ro.AddressDelivery.TBL_InfoLivraison)
        ' The repair address uses the same TBL_InfoLivraison shape as the delivery address but
        ' fills the separate TBL_InfoRepair table.
        ds.TBL_InfoRepair.Merge(m_ro.AddressRepair.TBL_InfoLivraison)
        ds.TBL_REP_INFOSTRANSITAIRE.Merge(m_ro.Transitaire.TBL_REP_INFOSTRANSITAIRECMDCLIENT)

        'Récupération de la cartouche
        ds.TBL_VCOORD_OUTLET_FOR_PRINT.Merge(CPrinter.getTblCartouche(m_ro.CMD.IDSITE))

        'Mail et Initial du saiseur
        If Not m_ro.CMD.IsIDUSER_STATUTNull Then
            ' The entering user's mail and initials are added only when the order records a status
            ' user.
            ds.TBL.Merge(CPrinter.getMailAndInitiale(m_ro.CMD.IDUSER_STATUT))
        End If

        'Nom du transitaire
        Try
            If ds.TBL_REP_INFOSTRANSITAIRE.Rows.Count > 0 Then
                Dim idtiers As Integer = CType(ds.TBL_REP_INFOSTRANSITAIRE.Rows(0), TalvoVia.DTS_Rep_PrintRO.TBL_REP_INFOSTRANSITAIRERow).IDTIERS_TRANSITAIRE
                ' The forwarder's name is looked up only for a positive forwarder id and is stored
                ' in NOMSITE of the first forwarder row. Otherwise that field keeps its merged
                ' value.
                If idtiers > 0 Then
                    Dim sCode As String = webForwardAgent.getNameByID(idtiers)
                    CType(ds.TBL_REP_INFOSTRANSITAIRE.Rows(0), TalvoVia.DTS_Rep_PrintRO.TBL_REP_INFOSTRANSITAIRERow).NOMSITE = sCode
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try

        'Récupération des contacts
        If m_ro.Contacts Is Nothing Then
            m_ro.Contacts = rs_RepairCmdFour.getContactDocument(User.IDUser, m_ro.IDDocument)
        End If
        ' Only the first contact flagged defaut = 1 is printed, and only its last and first names
        ' are copied. With no default contact, TBL_CONTACT stays empty.
        If m_ro.Contacts.TBL_CONTACT.Select("defaut = 1").Length <> 0 Then
            Dim rowContact As TalvoVia.DTS_Rep_PrintRO.TBL_CONTACTRow = _
                CType(ds.TBL_CONTACT.NewRow, TalvoVia.DTS_Rep_PrintRO.TBL_CONTACTRow)
            rowContact.NOM = CStr(m_ro.Contacts.TBL_CONTACT.Select("defaut = 1")(0).Item("NOM"))
            rowContact.PRENOM = CStr(m_ro.Contacts.TBL_CONTACT.Select("defaut = 1")(0).Item("PRENOM"))
            ds.TBL_CONTACT.AddTBL_CONTACTRow(rowContact)
        End If

        'Récupération des infos du site
        ds.Tables.Add(rs_Site.getInfosPrint(m_ro.CMD.IDSITE).Tables(0).Copy)

        ' The currency label comes from the first order line's IDDEVISE and goes into the first
        ' print line. This needs getLgnRoForPrint to have returned at least one row.
        row = CType(ds.TBL_VREP_LGN_PRINT_RO.Rows(0), TalvoVia.DTS_Rep_PrintRO.TBL_VREP_LGN_PRINT_RORow)
        row.devise = DonneesStandard. _
            getLibelleFromId(CDonneeStandard.eTypeDonneeStandard.DEVISE, _
                CType(ds.TBL_REP_LGNCMDFOUR.Rows(0), TalvoVia.DTS_Rep_PrintRO.TBL_REP_LGNCMDFOURRow).IDDEVISE)

        Return ds
    End Function

    Public Overrides Function getExportName() As String
        ' The document number names the exported file.
        Return m_ro.CMD.NUMDOC
    End Function

    Public Overrides Function getFolderName() As String
        Return "Repair"
    End Function

    Protected Overrides Function getTitle() As String
        Return ressource.GetString("Title_RepairOrder")
    End Function

    Public Overrides Sub saveInfosEnvoi()

        ' A fresh CRepairCmdFour is built from the base document's id, so only InfosEnvoi is
        ' carried over before saving under the current user.
        Dim roObj As New TalvoVia.CRepairCmdFour(Doc.IDDocument)
        roObj.InfosEnvoi = Doc.InfosEnvoi
        rs_RepairCmdFour.saveInfosEnvoi(roObj, User.IDUser)
    End Sub
End Class
