' Builds the dataset used to consolidate the selected lines of the requisition identified by
' IDCmdClient into supplier purchase orders. It reads those lines first, and from them it builds
' comma lists and OR filters. These drive the later queries for unit conversions, certificates,
' open POs of the same parts and suppliers, their lines, reservations and depot stock. Open POs of
' each line's supplier that do not yet carry the line's part are added as zero-quantity candidate
' rows. Tables are chained PN → PO → LGNPO → LGNRESE by relations, and each PO's QTETOT is then
' summed from its child lines and their reservations.
Imports System.Data.SqlClient
Imports AMS.DataBase
Imports System.Text
Imports AMS.TOOLS

Partial Public Class CRequisition
    Inherits CCmdClient

    '---------------------------------------------------------------------------------------
    ' Procedure : getPOAConsolider
    ' DateTime  : 4/09/2011
    ' Purpose   : le consolid de la commande
    '---------------------------------------------------------------------------------------
    '
  
    Public Function getPOAConsolider() As DataSet


        Dim dsResult As New DataSet
        Dim dtLgnCmdClient, dtPNCmdFour, dtUOMPN, dtCmdFour, dtCertifReq, dtLgnResereappro, dtDepotSite, dtDepot As DataTable
        Dim tableLGNCMDCLIENT As DataTable = New DataTable
        Dim dtLGNPO As DataTable = New DataTable

        dtPNCmdFour = New DataTable("LGNPO")
        dtLgnResereappro = New DataTable("LGNRESE")
        dtDepotSite = New DataTable
        dtCmdFour = New DataTable


        dtPNCmdFour.Columns.Add(New DataColumn("IDREF", Type.GetType("System.Int32")))
        dtPNCmdFour.Columns.Add(New DataColumn("IDCOND", Type.GetType("System.Int32")))
        dtPNCmdFour.Columns.Add(New DataColumn("IDCMDFOUR", Type.GetType("System.Int32")))
        dtPNCmdFour.Columns.Add(New DataColumn("IDUOM", Type.GetType("System.Int32")))
        dtPNCmdFour.Columns.Add(New DataColumn("IDLGNCMDFOUR", Type.GetType("System.Int32")))
        dtPNCmdFour.Columns.Add(New DataColumn("QTE", Type.GetType("System.Decimal")))
        dtPNCmdFour.Columns.Add(New DataColumn("IDUOMSTOCK", Type.GetType("System.Int32")))
        dtPNCmdFour.Columns.Add(New DataColumn("JOURESTANT", Type.GetType("System.Int32")))
        dtPNCmdFour.Columns.Add(New DataColumn("IDLGNCMDCLIENT", Type.GetType("System.Int32")))
        dtPNCmdFour.Columns.Add(New DataColumn("IDLGNORIGINE", Type.GetType("System.Int32")))
        dtPNCmdFour.Columns.Add(New DataColumn("DEST", Type.GetType("System.String")))
        dtPNCmdFour.Columns.Add(New DataColumn("IDDEPOTRECE", Type.GetType("System.Int32")))
        dtPNCmdFour.Columns.Add(New DataColumn("PRIORITE", Type.GetType("System.Int32")))
        dtPNCmdFour.Columns.Add(New DataColumn("QTETORECEIVE", Type.GetType("System.Int32")))

        ' The reservation and PO-certificate schemas are defined up front so that, when no PO line
        ' is found, empty LGNRESE and CERTIFPO tables still carry the columns needed for the
        ' dataset and for the ReapproRese relation.
        dtLgnResereappro.Columns.Add(New DataColumn("IDLGNCMDFOUREAPPRO", Type.GetType("System.Int32")))
        dtLgnResereappro.Columns.Add(New DataColumn("IDLGNCMDFOUR", Type.GetType("System.Int32")))
        dtLgnResereappro.Columns.Add(New DataColumn("IDLGNCMDCLIENT", Type.GetType("System.Int32")))
        dtLgnResereappro.Columns.Add(New DataColumn("IDLGNORIGINE", Type.GetType("System.Int32")))
        dtLgnResereappro.Columns.Add(New DataColumn("QTE", Type.GetType("System.Decimal")))
        dtLgnResereappro.Columns.Add(New DataColumn("DEST", Type.GetType("System.String")))
        dtLgnResereappro.Columns.Add(New DataColumn("PRIORITE", Type.GetType("System.Int32")))

        dtCmdFour.Columns.Add(New DataColumn("IDLGNCMDFOUR", Type.GetType("System.Int32")))
        dtCmdFour.Columns.Add(New DataColumn("IDCERTIFICATION", Type.GetType("System.Int32")))
        dtCmdFour.Columns.Add(New DataColumn("LIBELLE", Type.GetType("System.String")))
        dtCmdFour.Columns.Add(New DataColumn("FICHIER", Type.GetType("System.String")))

        ' These builders collect id lists for SQL IN clauses and OR-joined filters.
        ' reqLgnReseappro is reused later for a different filter.
        Dim reqIDREF As New Text.StringBuilder()
        Dim reqLgnReseappro As New Text.StringBuilder()
        Dim reqIDCMDFOUR As New Text.StringBuilder()
        Dim reqLgnCmdClient As New Text.StringBuilder()
        Dim reqTiersOrigine As New Text.StringBuilder()
        Dim reqDepotreconstitue As New Text.StringBuilder()
        'Mantis 0011513: Consolider complete des QTECMD avec plusieurs UOMC ou UOMR non null
        'Le tri prend aussi en compte le COND
        dtLgnCmdClient = dbAccess.executeRequeteSelect("SELECT LGNCMDCLIENT.IDLGNCMDCLIENT, TIERS.IDTIERS, LGNCMDCLIENT.IDCMDCLIENT, LGNCMDCLIENT.IDREF, LGNCMDCLIENT.IDCOND, LGNCMDCLIENT.IDUOMA, LGNCMDCLIENT.IDUOMV, LGNCMDCLIENT.IDTIERSORIGINE, " &
            " LGNCMDCLIENT.DROPSHIPMENT, REF.PN, COND.LIBELLE AS COND, LGNCMDCLIENT.QTE AS QTECMD, LGNCMDCLIENT.QTE, CAST(0 AS DECIMAL) AS QTEREST, UOM.LIBELLE AS UOMV, UOM2.LIBELLE AS UOMA, TIERS.CODE + ' - ' + TIERS.NOM AS FOUR, " &
            "(SELECT SUM(ISNULL(LGNCMDFOUR.QTE, 0)/isnull(Uompn.valeur,1)) FROM LGNCMDFOUR left join uompn on uompn.iduom = lgncmdfour.iduom " &
            "and uompn.idref = lgncmdfour.idref  WHERE LGNCMDFOUR.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT) * isnull(uompn.valeur,1) AS QTECONSOL, " &
            " CMDCLIENT.IDSITE" &
            " FROM LGNCMDCLIENT INNER JOIN REF ON REF.IDREF = LGNCMDCLIENT.IDREF INNER JOIN COND ON COND.IDCOND = LGNCMDCLIENT.IDCOND INNER JOIN UOM ON UOM.IDUOM = LGNCMDCLIENT.IDUOMV INNER JOIN UOM AS UOM2 ON UOM2.IDUOM = LGNCMDCLIENT.IDUOMA LEFT JOIN UOMPN ON UOMPN.IDUOM = LGNCMDCLIENT.IDUOMV and uompn.idref = LGNCMDCLIENT.IDREF INNER JOIN TIERS ON TIERS.IDTIERS = LGNCMDCLIENT.IDTIERSORIGINE" &
            " INNER JOIN TIERSTYPETIERS ON TIERSTYPETIERS.IDTIERS = TIERS.IDTIERS INNER JOIN TYPETIERS ON  TYPETIERS.IDTYPETIERS = TIERSTYPETIERS.IDTYPETIERS INNER JOIN CMDCLIENT ON CMDCLIENT.IDCMDCLIENT=LGNCMDCLIENT.IDCMDCLIENT WHERE LGNCMDCLIENT.SELECTION = 1 " &
            " AND TYPETIERS.LIBELLE = 'F' AND LGNCMDCLIENT.IDCMDCLIENT = " & IDCmdClient & " ORDER BY LGNCMDCLIENT.IDREF," &
            " LGNCMDCLIENT.IDCOND", -1).Tables(0).Copy
        ' One row per selected line of this requisition whose origin third party has type 'F',
        ' sorted by IDREF then IDCOND. QTECONSOL is null when no PO line is linked, since SUM over
        ' no rows is null. Otherwise PO quantities are divided by their UOMPN factor and
        ' multiplied by the sale UOM factor: 20 units at factor 10 with a sale factor of 5 gives
        ' 20 / 10 * 5 = 10.
        dtLgnCmdClient.TableName = "LGNREQ"


        ' With no selected lines the method returns an empty dataset, and the QTETOT step below is
        ' skipped because dtLGNPO stays empty.
        If dtLgnCmdClient.Rows.Count <> 0 Then
            dtLgnCmdClient.Columns.Add(New DataColumn("NOLGNREQ", Type.GetType("System.Int32")))
            Dim compteur As Integer = 1
            ' PN holds one row per distinct IDREF and IDCOND pair. It is the parent table of the
            ' PNPO relation, which needs those pairs to be unique.
            tableLGNCMDCLIENT.Columns.AddRange(New DataColumn() {New DataColumn("IDREF", Type.GetType("System.Int32")), New DataColumn("IDCOND", Type.GetType("System.Int32")), New DataColumn("PN", Type.GetType("System.String")), New DataColumn("COND", Type.GetType("System.String"))})
            tableLGNCMDCLIENT.TableName = "PN"

            Dim listOptmPNCmdFour As New ArrayList()
            For Each lgnreq As DataRow In dtLgnCmdClient.Rows
                Dim newrow As DataRow = tableLGNCMDCLIENT.NewRow()
                ' Adds the pair only if it is not already present, so two requisition lines for
                ' the same part and condition give a single PN row.
                If tableLGNCMDCLIENT.Select("IDREF = " & lgnreq("IDREF") & "AND IDCOND = " & lgnreq("IDCOND")).Length = 0 Then
                    newrow("IDREF") = lgnreq("IDREF")
                    newrow("IDCOND") = lgnreq("IDCOND")
                    newrow("PN") = lgnreq("PN")
                    newrow("COND") = lgnreq("COND")
                    tableLGNCMDCLIENT.Rows.Add(newrow)
                End If
                Dim filtreLgnPOAppro As String
                'Pour prendre en compte le TIERSORIGINE et le COND
                filtreLgnPOAppro = "(LGNCMDFOUR.IDREF = " & lgnreq("IDREF") & " AND LGNCMDFOUR.IDCOND = " & lgnreq("IDCOND") & " AND CMDFOUR.IDFOUR = " & lgnreq("IDTIERSORIGINE") & ")"
                If reqLgnReseappro.Length = 0 Then
                    reqLgnReseappro.Append(filtreLgnPOAppro)
                Else
                    reqLgnReseappro.Append(" OR ").Append(filtreLgnPOAppro)
                End If
                If reqIDREF.Length = 0 Then
                    reqIDREF.Append(lgnreq("IDREF"))
                Else
                    reqIDREF.Append(", ").Append(lgnreq("IDREF"))
                End If
                'Je regroupe les ids de lgn de commande client 
                If reqLgnCmdClient.Length = 0 Then
                    reqLgnCmdClient.Append(lgnreq("IDLGNCMDCLIENT"))
                Else
                    reqLgnCmdClient.Append(", ").Append(lgnreq("IDLGNCMDCLIENT"))
                End If
                'je regroupe les origine afin de recupper le stock
                If reqTiersOrigine.Length = 0 Then
                    reqTiersOrigine.Append(lgnreq("IDTIERSORIGINE"))
                Else
                    reqTiersOrigine.Append(", ").Append(lgnreq("IDTIERSORIGINE"))
                End If

                lgnreq("NOLGNREQ") = compteur
                compteur += 1
            Next


            ' The IN filter on c.iddocparent drops lines without a certificate, so CERTIFREQ holds
            ' only certified requisition lines.
            dtCertifReq = dbAccess.executeRequeteSelect("SELECT LGNCMDCLIENT.IDLGNCMDCLIENT, CERTIFICATION.IDCERTIFICATION, CERTIFICATION.LIBELLE, c.FICHIER FROM LGNCMDCLIENT left join certif_lgncmdclient c on c.iddocparent = lgncmdclient.idlgncmdclient LEFT JOIN CERTIFICATION ON c.IDCERTIF = CERTIFICATION.IDCERTIFICATION WHERE c.iddocparent IN (" & reqLgnCmdClient.ToString & ")", -1).Tables(0).Copy
            dtCertifReq.TableName = "CERTIFREQ"

            ' The first half gives each part's base UOM with factor 1, and DIVISIBLE is the
            ' bitwise NOT of SERIALISE. The UNION adds the part's alternative UOMs from UOMPN.
            dtUOMPN = dbAccess.executeRequeteSelect("SELECT REF.IDREF, UOM.IDUOM, 1 AS VALEUR, ~ISNULL(REF.SERIALISE, 0) AS DIVISIBLE, UOM.LIBELLE FROM REF INNER JOIN UOM ON REF.IDUOMBASE = UOM.IDUOM WHERE REF.IDREF IN(" & reqIDREF.ToString & ")UNION SELECT UOMPN.IDREF, UOMPN.IDUOM, UOMPN.VALEUR, UOMPN.DIVISIBLE, UOM.LIBELLE FROM UOMPN INNER JOIN UOM ON UOMPN.IDUOM = UOM.IDUOM WHERE UOMPN.IDREF IN(" & reqIDREF.ToString & ") ORDER BY IDREF ASC", -1).Tables(0).Copy
            dtUOMPN.TableName = "UOMPN"

            dtLGNPO = dbAccess.executeRequeteSelect("SELECT LGNCMDFOUR.IDREF, LGNCMDFOUR.IDCOND, CMDFOUR.IDFOUR, CMDFOUR.IDSTATUT, CMDFOUR.IDCMDFOUR, CMDFOUR.IDSITE, CMDFOUR.DROPSHIPMENT, LGNCMDFOUR.IDUOM, CMDFOUR.NUMDOC, TIERS.CODE + ' - ' + TIERS.NOM AS FOUR, TIERS2.CODE + ' - ' + TIERS2.NOM AS SITE, " & _
                                                    " CAST(0 AS decimal) AS QTETOT, UOM.LIBELLE AS UOMA, CMDFOUR.DATECLOT," &
                                                    " CASE WHEN CMDFOUR.DROPSHIPMENT = 1 THEN (MAX(CMDCLIENT.IDCLIENT)) END AS IDCLIENT " &
                                                        "FROM CMDFOUR INNER JOIN LGNCMDFOUR ON LGNCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR " &
                                                        "INNER JOIN UOM ON UOM.IDUOM = LGNCMDFOUR.IDUOM " &
                                                        "LEFT JOIN TIERS ON TIERS.IDTIERS = CMDFOUR.IDFOUR " &
                                                        "LEFT JOIN TIERS AS TIERS2 ON TIERS2.IDTIERS = CMDFOUR.IDSITE " &
                                                        "LEFT JOIN LGNCMDCLIENT ON LGNCMDCLIENT.IDLGNCMDCLIENT=LGNCMDFOUR.IDLGNCMDCLIENT " &
                                                        "LEFT JOIN CMDCLIENT ON CMDCLIENT.IDCMDCLIENT = LGNCMDCLIENT.IDCMDCLIENT " &
                                                        "WHERE LGNCMDFOUR.SELECTION = 1 " &
                                                        "AND CMDFOUR.IDSTATUT IN(SELECT IDSTATUT FROM STATUT WHERE TYPEDOC = 'PO' " &
                                                        "AND LIBELLE IN('Status_InCreation', 'Status_WaitingValidation', " &
                                                        "'Status_Validated', 'Status_InProgressWaitingReceipt', 'Status_InProgressInReceipt')) " &
                                                        "AND (" & reqLgnReseappro.ToString & ") " &
                                                        "GROUP BY LGNCMDFOUR.IDREF, LGNCMDFOUR.IDCOND, CMDFOUR.IDFOUR, CMDFOUR.IDSTATUT, CMDFOUR.IDCMDFOUR, " & _
                                                        " CMDFOUR.IDSITE, CMDFOUR.DROPSHIPMENT, LGNCMDFOUR.IDUOM, CMDFOUR.NUMDOC, TIERS.CODE, TIERS.NOM, CMDFOUR.IDSITE, " &
                                                        "TIERS2.CODE, TIERS2.NOM, UOM.LIBELLE, CMDFOUR.DATECLOT " &
                                                        "ORDER BY DATECLOT ASC", -1).Tables(0).Copy

            ' PO holds open POs in the five listed statuses that have selected lines matching any
            ' requisition clause. There is one row per PO, part, condition and UOM, sorted by
            ' closing date. QTETOT is a 0 placeholder filled at the end, and IDCLIENT is set only
            ' for drop-shipment POs.
            dtLGNPO.TableName = "PO"

            ' The PO ids are collected before the loop below adds candidate rows, so those
            ' candidate POs enter reqIDCMDFOUR only through their lines later on.
            For Each cmdfour As DataRow In dtLGNPO.Rows
                If reqIDCMDFOUR.Length = 0 Then
                    reqIDCMDFOUR.Append(cmdfour("IDCMDFOUR"))
                Else
                    reqIDCMDFOUR.Append(", ").Append(cmdfour("IDCMDFOUR"))
                End If
            Next

            ' Lists every open PO of the requisition's origin suppliers, whatever its parts.
            ' IDREF, IDCOND, IDUOM and UOMA are placeholders, and the columns follow the same
            ' order as PO so that ItemArray can be copied straight into a PO row.
            dtDepot = dbAccess.executeRequeteSelect("SELECT CAST(0 AS int) AS IDREF, CAST(0 AS int) AS IDCOND, CMDFOUR.IDFOUR, CMDFOUR.IDSTATUT, CMDFOUR.IDCMDFOUR, CMDFOUR.IDSITE, CMDFOUR.DROPSHIPMENT, CAST(0 AS int) AS IDUOM, CMDFOUR.NUMDOC, TIERS.CODE + ' - ' + TIERS.NOM AS FOUR, TIERS2.CODE + ' - ' + TIERS2.NOM AS SITE, " & _
                                                    " CAST(0 AS decimal) AS QTETOT, CAST(0 AS varchar) AS UOMA, CMDFOUR.DATECLOT, " &
                                                        "CASE WHEN CMDFOUR.DROPSHIPMENT = 1 THEN " &
                                                            "(SELECT TOP 1 CMDCLIENT.IDCLIENT " &
                                                            "FROM LGNCMDCLIENT INNER JOIN CMDCLIENT ON CMDCLIENT.IDCMDCLIENT = LGNCMDCLIENT.IDCMDCLIENT " &
                                                            "INNER JOIN LGNCMDFOUR ON LGNCMDFOUR.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT " &
                                                            "WHERE LGNCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR) " &
                                                            "ELSE 0 END AS IDCLIENT " &
                                                        "FROM CMDFOUR LEFT JOIN TIERS ON TIERS.IDTIERS = CMDFOUR.IDFOUR " &
                                                        "LEFT JOIN TIERS AS TIERS2 ON TIERS2.IDTIERS = CMDFOUR.IDSITE " &
                                                        "WHERE  CMDFOUR.IDSTATUT IN(SELECT IDSTATUT FROM STATUT WHERE TYPEDOC = 'PO' " &
                                                        "AND LIBELLE IN('Status_InCreation', 'Status_WaitingValidation', 'Status_Validated', 'Status_InProgressWaitingReceipt'," &
                                                        "'Status_InProgressInReceipt')) " &
                                                        "AND CMDFOUR.IDFOUR IN(" & reqTiersOrigine.ToString & ") " &
                                                        "GROUP BY CMDFOUR.IDFOUR, CMDFOUR.IDSTATUT, CMDFOUR.IDCMDFOUR,  CMDFOUR.IDSITE, CMDFOUR.DROPSHIPMENT, " & _
                                                        "CMDFOUR.NUMDOC, TIERS.CODE, TIERS.NOM, CMDFOUR.IDSITE, TIERS2.CODE, TIERS2.NOM, CMDFOUR.DATECLOT " &
                                                        "ORDER BY DATECLOT ASC", -1).Tables(0).Copy
            ' For each requisition line, every open PO of its supplier that has no PO row yet for
            ' the line's part, condition and purchase UOM gets one. For example, supplier 9 with
            ' POs 100 and 101 and a line for part 5 on PO 100 only adds a row for 101.
            For Each lgnreq As DataRow In dtLgnCmdClient.Rows
                For Each cmdfourfour As DataRow In dtDepot.Rows
                    If lgnreq("IDTIERSORIGINE") = cmdfourfour("IDFOUR") Then
                        Dim existe As Boolean = False
                        For Each cmdfour As DataRow In dtLGNPO.Rows
                            ' The scan also sees rows added earlier in this loop, so two
                            ' requisition lines with the same part, condition, UOM and supplier
                            ' add only one row. This keeps the POLgnPO parent key unique.
                            If cmdfour("IDREF") = lgnreq("IDREF") AndAlso cmdfour("IDCOND") = lgnreq("IDCOND") AndAlso cmdfour("IDUOM") = lgnreq("IDUOMA") AndAlso cmdfour("UOMA") = lgnreq("UOMA") AndAlso cmdfour("IDCMDFOUR") = cmdfourfour("IDCMDFOUR") AndAlso cmdfour("IDFOUR") = lgnreq("IDTIERSORIGINE") Then
                                existe = True
                            End If
                        Next
                        If Not existe Then
                            Dim lgcmdfour As DataRow = dtLGNPO.NewRow()
                            ' The row copies the PO header values and then takes the requisition
                            ' line's part, condition, purchase UOM id and label in place of the
                            ' placeholders.
                            lgcmdfour.ItemArray = cmdfourfour.ItemArray

                            lgcmdfour("IDREF") = lgnreq("IDREF")
                            lgcmdfour("IDCOND") = lgnreq("IDCOND")
                            lgcmdfour("IDUOM") = lgnreq("IDUOMA")
                            lgcmdfour("UOMA") = lgnreq("UOMA")
                            dtLGNPO.Rows.Add(lgcmdfour)
                        End If
                    End If

                Next
            Next
            ' When no PO row exists, only LGNREQ, CERTIFREQ and UOMPN are added to the dataset.
            If dtLGNPO.Rows.Count <> 0 Then
                ' The requisition clauses are retargeted to the view by renaming the column
                ' prefixes, for example "(LGNCMDFOUR.IDREF" becomes "(VLGNCMDFOUR.IDREF".
                ' CMDFOUR.IDFOUR is left as it is because CMDFOUR is joined. IDLGNCMDFOUREAPPRO =
                ' 0 keeps only lines that do not point to another line. JOURESTANT is 0 without an
                ' acknowledgement, otherwise DELAIS minus the days since acknowledgement plus 1:
                ' 30 − 10 + 1 = 21.
                dtPNCmdFour = dbAccess.executeRequeteSelect("SELECT VLGNCMDFOUR.IDREF, VLGNCMDFOUR.IDCOND, VLGNCMDFOUR.IDCMDFOUR, VLGNCMDFOUR.IDUOM, VLGNCMDFOUR.IDLGNCMDFOUR, ISNULL(VLGNCMDFOUR.QTE, 0) AS QTE, ISNULL(VLGNCMDFOUR.QTETORECEIVE, 0) AS QTETORECEIVE, VLGNCMDFOUR.IDUOMSTOCK, " & _
                                                            "CASE WHEN CMDFOUR.ACCUSERECE = 0 " & _
                                                            " OR CMDFOUR.ACCUSERECE IS NULL THEN 0 ELSE (VLGNCMDFOUR.DELAIS - datediff(day, CMDFOUR.DATEACCRECE, getdate()) + 1) END AS " & _
                                                            "JOURESTANT, VLGNCMDFOUR.IDLGNCMDCLIENT, LGNCMDCLIENT.IDLGNORIGINE, TIERS.CODE + ' - ' + TIERS.NOM + ' / ' + CMDCLIENT.NUMDOC AS DEST, VLGNCMDFOUR.IDDEPOTRECE, VLGNCMDFOUR.PRIORITE " & _
                                                            "FROM VLGNCMDFOUR INNER JOIN CMDFOUR ON CMDFOUR.IDCMDFOUR = VLGNCMDFOUR.IDCMDFOUR " & _
                                                                "LEFT JOIN TIERS ON TIERS.IDTIERS = VLGNCMDFOUR.IDTIERSDEST " & _
                                                                "LEFT JOIN LGNCMDCLIENT ON LGNCMDCLIENT.IDLGNCMDCLIENT = VLGNCMDFOUR.IDLGNCMDCLIENT " & _
                                                                "LEFT JOIN  CMDCLIENT ON CMDCLIENT.IDCMDCLIENT = LGNCMDCLIENT.IDCMDCLIENT " & _
                                                                "WHERE VLGNCMDFOUR.SELECTION = 1 AND VLGNCMDFOUR.IDLGNCMDFOUREAPPRO = 0 " & _
                                                                "AND CMDFOUR.IDSTATUT IN(SELECT IDSTATUT FROM STATUT WHERE TYPEDOC = 'PO' " & _
                                                                "AND LIBELLE IN('Status_InCreation', 'Status_WaitingValidation', " & _
                                                                "'Status_Validated', 'Status_InProgressWaitingReceipt','Status_InProgressInReceipt')) AND (" _
                                                                & reqLgnReseappro.ToString.Replace(" LGNCMDFOUR", " VLGNCMDFOUR").Replace("(LGNCMDFOUR", "(VLGNCMDFOUR") & ") " & _
                                                                "GROUP BY VLGNCMDFOUR.IDREF, VLGNCMDFOUR.IDCOND, VLGNCMDFOUR.IDCMDFOUR, VLGNCMDFOUR.IDUOM, VLGNCMDFOUR.IDLGNCMDFOUR, VLGNCMDFOUR.QTE, VLGNCMDFOUR.QTETORECEIVE, VLGNCMDFOUR.IDUOMSTOCK, VLGNCMDFOUR.IDLGNCMDCLIENT, LGNCMDCLIENT.IDLGNORIGINE, TIERS.CODE, TIERS.NOM, CMDCLIENT.NUMDOC, VLGNCMDFOUR.IDDEPOTRECE, VLGNCMDFOUR.PRIORITE, VLGNCMDFOUR.RANG, VLGNCMDFOUR.DELAIS, CMDFOUR.DATELIMITE, CMDFOUR.ACCUSERECE, CMDFOUR.DATEACCRECE " & _
                                                                "ORDER BY VLGNCMDFOUR.IDREF, VLGNCMDFOUR.IDCOND, VLGNCMDFOUR.IDCMDFOUR, VLGNCMDFOUR.RANG ASC", -1).Tables(0).Copy
                dtPNCmdFour.TableName = "LGNPO"

                ' The builder is emptied here so it can be rebuilt as the stock filter.
                reqLgnReseappro.Remove(0, reqLgnReseappro.Length)

                Dim listOptmDepot As New ArrayList()
                Dim existeDeja As Boolean
                For Each lgncompo As DataRow In dtLGNPO.Rows
                    ' One stock clause per part and site pair. It restricts STOCK to depots linked
                    ' to that site through a type 'D' relation.
                    Dim filtreDepot As String = "(STOCK.IDREF =  " & lgncompo("IDREF") & " AND RELATIONTIERS.IDTIERS1 = " & lgncompo("IDSITE") & " AND STOCK.IDDEPOT IN(SELECT TIERS.IDTIERS  FROM TIERS INNER JOIN RELATIONTIERS ON RELATIONTIERS.IDTIERS2 = TIERS.IDTIERS AND RELATIONTIERS.TYPE = 'D' WHERE RELATIONTIERS.IDTIERS1 = " & lgncompo("IDSITE") & "))"
                    For i As Integer = 0 To (listOptmDepot.Count - 1)
                        ' Duplicate clauses are detected by case-insensitive string comparison, so
                        ' several PO rows for part 5 at site 3 give one clause.
                        If StrComp(CStr(listOptmDepot(i)), filtreDepot, CompareMethod.Text) = 0 Then
                            'existait deja on fait un skype
                            existeDeja = True
                            Exit For
                        End If
                    Next
                    If existeDeja Then
                        ' The flag is reset so that the next PO row starts its check from False.
                        existeDeja = False
                    Else
                        If reqLgnReseappro.Length = 0 Then
                            reqLgnReseappro.Append(filtreDepot)
                        Else
                            reqLgnReseappro.Append(" OR ").Append(filtreDepot)
                        End If
                        listOptmDepot.Add(filtreDepot)
                    End If
                Next
                'Recuperer le stock pour les depots reconstitues
                dtDepotSite = dbAccess.executeRequeteSelect("SELECT STOCK.IDREF, STOCK.IDDEPOT, TIERS.CODE + ' - ' + TIERS.NOM AS DEPOT, RELATIONTIERS.IDTIERS1 AS IDSITE " & _
                                                        "FROM STOCK INNER JOIN RELATIONTIERS ON RELATIONTIERS.IDTIERS2 = STOCK.IDDEPOT AND RELATIONTIERS.TYPE = 'D' " & _
                                                        "INNER JOIN TIERS ON TIERS.IDTIERS = STOCK.IDDEPOT " & _
                                                        "WHERE " & reqLgnReseappro.ToString & " " & _
                                                        "ORDER BY STOCK.IDREF, TIERS.CODE ASC", -1).Tables(0).Copy
                dtDepotSite.TableName = "DEPOT"

                ' Collects the ids of the PO lines found and adds their PO ids to reqIDCMDFOUR.
                ' Repeated ids are harmless inside IN.
                For Each lgnFourAppro As DataRow In dtPNCmdFour.Rows
                    If reqDepotreconstitue.Length = 0 Then
                        ' reqIDCMDFOUR can still be empty when every PO row came from the
                        ' candidate loop, so the separator is added only if something precedes it.
                        If reqIDCMDFOUR.Length > 0 Then reqIDCMDFOUR.Append(", ")
                        reqIDCMDFOUR.Append(lgnFourAppro("IDCMDFOUR"))
                        reqDepotreconstitue.Append(lgnFourAppro("IDLGNCMDFOUR"))
                    Else
                        reqIDCMDFOUR.Append(", ").Append(lgnFourAppro("IDCMDFOUR"))
                        reqDepotreconstitue.Append(", ").Append(lgnFourAppro("IDLGNCMDFOUR"))
                    End If
                Next
                ' Without PO lines, LGNRESE and CERTIFPO keep the empty schemas defined at the
                ' top.
                If reqDepotreconstitue.Length > 0 AndAlso reqIDCMDFOUR.Length > 0 Then
                    ' Reservations are PO lines whose IDLGNCMDFOUREAPPRO points to one of the
                    ' collected lines. That link is the basis of the ReapproRese relation.
                    dtLgnResereappro = dbAccess.executeRequeteSelect("SELECT LGNCMDFOUR.IDLGNCMDFOUREAPPRO, LGNCMDFOUR.IDLGNCMDFOUR, LGNCMDFOUR.IDLGNCMDCLIENT, LGNCMDCLIENT.IDLGNORIGINE, ISNULL(LGNCMDFOUR.QTE, 0) AS QTE, TIERS.CODE + ' - ' + TIERS.NOM " &
                                                    " + ' / ' + CMDCLIENT.NUMDOC  AS DEST,  LGNCMDFOUR.PRIORITE" &
                                               " FROM LGNCMDFOUR LEFT JOIN TIERS ON TIERS.IDTIERS = LGNCMDFOUR.IDTIERSDEST" &
                                               " LEFT JOIN LGNCMDCLIENT ON LGNCMDCLIENT.IDLGNCMDCLIENT = LGNCMDFOUR.IDLGNCMDCLIENT" &
                                               " LEFT JOIN  CMDCLIENT ON CMDCLIENT.IDCMDCLIENT = LGNCMDCLIENT.IDCMDCLIENT" &
                                               " WHERE LGNCMDFOUR.IDCMDFOUR IN(" & reqIDCMDFOUR.ToString & ") AND LGNCMDFOUR.IDLGNCMDFOUREAPPRO IN(" & reqDepotreconstitue.ToString & ")" &
                                               " ORDER BY IDLGNCMDFOUREAPPRO ASC", -1).Tables(0).Copy
                    ' The inner join keeps only PO lines that have a certificate.
                    dtCmdFour = dbAccess.executeRequeteSelect("SELECT LGNCMDFOUR.IDLGNCMDFOUR, CERTIFICATION.IDCERTIFICATION, CERTIFICATION.LIBELLE, CERTIF_LGNCMDFOUR.FICHIER FROM LGNCMDFOUR INNER JOIN CERTIF_LGNCMDFOUR ON LGNCMDFOUR.IDLGNCMDFOUR = CERTIF_LGNCMDFOUR.IDDOCPARENT LEFT JOIN CERTIFICATION ON CERTIF_LGNCMDFOUR.IDCERTIF = CERTIFICATION.IDCERTIFICATION WHERE LGNCMDFOUR.IDLGNCMDFOUR IN (" & reqDepotreconstitue.ToString & ")", -1).Tables(0).Copy
                End If
                dtLgnResereappro.TableName = "LGNRESE"
                dtCmdFour.TableName = "CERTIFPO"

                ' The PN, PO, LGNPO and LGNRESE tables are added before the relations are built,
                ' because the relations look them up by name.
                dsResult.Tables.Add(tableLGNCMDCLIENT)
                dsResult.Tables.Add(dtLGNPO)
                dsResult.Tables.Add(dtPNCmdFour)
                dsResult.Tables.Add(dtLgnResereappro)
                dsResult.Tables.Add(dtDepotSite)
                dsResult.Tables.Add(dtCmdFour)
                ' Relations.Add creates a unique constraint on the parent columns and a foreign
                ' key on the child columns. Each PO pair therefore needs a PN row, and PO's rows
                ' come only from the requisition's own parts and conditions.
                Dim cols2() As DataColumn = {dsResult.Tables("PN").Columns("IDREF"), dsResult.Tables("PN").Columns("IDCOND")}
                Dim cols1() As DataColumn = {dsResult.Tables("PO").Columns("IDREF"), dsResult.Tables("PO").Columns("IDCOND")}
                dsResult.Relations.Add("PNPO", cols2, cols1)
                ' A PO line is linked to its PO row by part, condition, UOM and PO id. A PO
                ' carrying the same part in two UOMs therefore has two parent rows.
                Dim col3() As DataColumn = {dsResult.Tables("PO").Columns("IDREF"), dsResult.Tables("PO").Columns("IDCOND"), dsResult.Tables("PO").Columns("IDUOM"), dsResult.Tables("PO").Columns("IDCMDFOUR")}
                Dim col4() As DataColumn = {dsResult.Tables("LGNPO").Columns("IDREF"), dsResult.Tables("LGNPO").Columns("IDCOND"), dsResult.Tables("LGNPO").Columns("IDUOM"), dsResult.Tables("LGNPO").Columns("IDCMDFOUR")}
                dsResult.Relations.Add("POLgnPO", col3, col4)
                ' Each reservation hangs under the replenishment line whose IDLGNCMDFOUR equals
                ' its IDLGNCMDFOUREAPPRO.
                dsResult.Relations.Add("ReapproRese", dsResult.Tables("LGNPO").Columns("IDLGNCMDFOUR"), dsResult.Tables("LGNRESE").Columns("IDLGNCMDFOUREAPPRO"))
            End If
            ' These three tables are added whenever the requisition has selected lines, with or
            ' without POs.
            dsResult.Tables.Add(dtLgnCmdClient)
            dsResult.Tables.Add(dtCertifReq)
            dsResult.Tables.Add(dtUOMPN)
        End If

        ' dtLGNPO is created at declaration, so it is never Nothing here. The row count alone
        ' decides whether PO and its relations are in the dataset.
        If Not (dtLGNPO Is Nothing) AndAlso dtLGNPO.Rows.Count <> 0 Then
            Dim totalarecev As Decimal

            ' QTETOT is the sum of a PO row's line quantities plus the quantities reserved on each
            ' line. For example, one line of 10 with reservations of 3 and 2 gives 15. Candidate
            ' rows without lines stay at 0.
            For Each po As DataRow In dsResult.Tables("PO").Rows
                totalarecev = 0

                For Each lgnpo As DataRow In po.GetChildRows("POLgnPO")
                    totalarecev += lgnpo("QTE")

                    For Each reserapp As DataRow In lgnpo.GetChildRows("ReapproRese")
                        totalarecev += reserapp("QTE")
                    Next
                Next
                po("QTETOT") = totalarecev
            Next
        End If

        ' Marks all rows, including candidate rows and the filled NOLGNREQ and QTETOT values, as
        ' unchanged, so the caller receives no pending changes.
        dsResult.AcceptChanges()
        Return dsResult
    End Function




End Class
