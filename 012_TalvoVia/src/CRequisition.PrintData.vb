' Builds the DataSet used to print one or more client orders from their IDs, their selected lines
' and the per-line print options in LignesPN. It first reads the free-text characteristics of the
' orders' lines, then reads the selected lines with header, contact, address, currency-conversion
' and delivery data. It then walks those lines in document order and fills placeholder columns
' with copy contacts, revision and site data. For each line it also appends extra labelled rows
' (certification, alternate type, hazardous material, other data, effectivity, list
' characteristics) to the characteristics table and gathers kit data. Each query reuses one IN
' list built from the IDs. LignesPN is indexed by the position of each line row, so its elements
' must follow the same order as the selected lines.
Imports System.io
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports TalvoVia.Third
Imports DRADEREX.BCE

Partial Public Class CRequisition
    Inherits CCmdClient

    ''' <summary>
    ''' REVISION -1 means "use the highest NUMVERSION recorded for each order"; any other value is
    ''' written as-is on every line. A LignesPN of Nothing turns off every optional extra: free-text
    ''' characteristics are all dropped, and no certification, alternate, hazardous, other-data,
    ''' effectivity or list-characteristic rows are added.
    ''' </summary>
    Public Function getPrintInfos(ByVal IDRequisition() As Integer, ByVal REVISION As Integer, ByVal LignesPN() As CDevisClient.InfoslignePN) As DataSet
        Dim tool As New CTools
        Dim rateController As New RSRate

        Dim ds As New DataSet("DataSetRequisition")
        tool.setAccesBD((dbAccess))
        ' With no IDs the DataSet goes back with no tables at all. Callers get the same result
        ' when the orders have no selected lines, so they must handle a table-less DataSet.
        If IDRequisition.Length = 0 Then Return ds

        'recup liste IDs
        Dim listeIDs As New System.Text.StringBuilder
        listeIDs.Append("(")
        ' Builds the IN list for the queries. For IDs 12, 40 and 7 it gives "(12,40,7)": every ID
        ' but the last is followed by a comma, and the last one closes the bracket. An empty array
        ' returns the empty data set above, before this point.
        For i = 0 To IDRequisition.GetUpperBound(0) - 1
            listeIDs.Append(IDRequisition(i)).Append(",")
        Next
        listeIDs.Append(IDRequisition(IDRequisition.GetUpperBound(0))).Append(")")

        ' One builder holds each SQL statement in turn. It is emptied with Remove before each new
        ' query is appended, so a skipped clear would run two statements glued together.
        Dim req As New System.Text.StringBuilder
        Dim dtcmdcaract As DataTable
        Dim dtdetailskit As DataTable
        ' Holds the reference of the most recent non-alternate line, which is used later to look
        ' up the interchange relation for the alternate lines that follow it. It starts at 0 until
        ' such a line is seen.
        Dim IDREF As Integer

        'recup caract commande 
        req.Append("SELECT ")
        ' Free-text characteristics only: CARACT.LISTE = 0, with empty values excluded. List-type
        ' characteristics (LISTE = 1) are read separately near the end. The WHERE conditions on
        ' CARACT and LGNCMDCLIENT keep only rows that matched both joins.
        req.Append("CARACTLGNCMDCLIENT.IDLGNCMDCLIENT, CARACT.LIBELLE, CARACTLGNCMDCLIENT.VALEUR ")
        req.Append("FROM ")
        req.Append("CARACTLGNCMDCLIENT ")
        req.Append("LEFT OUTER JOIN LGNCMDCLIENT ON CARACTLGNCMDCLIENT.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT ")
        req.Append("LEFT OUTER JOIN CARACT ON CARACTLGNCMDCLIENT.IDCARACT = CARACT.IDCARACT ")
        req.Append("WHERE CARACT.LISTE = 0 AND LGNCMDCLIENT.IDCMDCLIENT IN " & listeIDs.ToString & " AND CARACTLGNCMDCLIENT.VALEUR <> '' ")
        req.Append("ORDER BY CARACT.LIBELLE")
        ' The table is copied so rows can be deleted here and appended later without touching the
        ' result of the query call. This table becomes CARACTERISTIQUEVALEUR and collects every
        ' extra labelled row built in the loop below.
        dtcmdcaract = dbAccess.executeRequeteSelect(req.ToString, -1).Tables(0).Copy

        'supprime les lignes de caract non imprimées
        For Each dr As DataRow In dtcmdcaract.Rows
            ' Without print options no free-text characteristic is printed. Otherwise
            ' CritereImpression decides, row by row, whether to keep it.
            If LignesPN Is Nothing Then
                dr.Delete()
            Else
                If Not CritereImpression(dr, LignesPN) Then dr.Delete()
            End If
        Next
        ' AcceptChanges commits the deletions marked in the loop, so the removed rows are gone
        ' before the loop below appends new rows to the same table.
        dtcmdcaract.AcceptChanges()

        'recup cmdes
        req.Remove(0, Len(req.ToString))
        req.Append("SELECT ")
        ' PARTIEL and ASSURANCE are cast to int, and the status user's name is joined as "first
        ' last" into VALIDEPAR.
        req.Append("CMDCLIENT.IDCMDCLIENT, CAST(CMDCLIENT.PARTIEL AS int) AS PARTIELSHIPMENT, CMDCLIENT.IDDEVISE, CMDCLIENT.OPERATEUR, CMDCLIENT.MAILOPERATEUR, CMDCLIENT.REFCLIENT, CMDCLIENT.DATECMD, CMDCLIENT.NUMDOC, UTILISATEUR.PRENOM + ' ' + UTILISATEUR.NOM AS VALIDEPAR, UTILISATEUR.MAIL AS MAILVALIDEPAR, ")
        req.Append("TIERS.CODE, TIERS.NOM, CAST(INFOSCLIENT.ASSURANCE AS int) AS ASSURANCE, ")
        req.Append("DELAISPAIEMENT.LIBELLE AS DELAISPAIEMENT, MODEPAIEMENT.LIBELLE AS MODEPAIEMENT, ")
        req.Append("COND.LIBELLE AS COND, COND.IDCOND, ")
        req.Append("DESCRIPTION.LIBELLE AS DESCRIPTION, ")
        req.Append("INCOTERM.SIGLE AS INCOTERM, ")
        req.Append("IDCASPARTcmdCLIENT AS IDCASPARTICULIER, ")
        ' ALT is 0 when IDREFPARENT is null or 0, because the int compared with '' converts it to
        ' 0, and 1 otherwise. For example, IDREFPARENT 57 gives ALT 1, and NULL gives ALT 0. TVA
        ' is the text '0' when the order has no VAT ID, else '1'.
        req.Append("CASE ISNULL(LGNCMDCLIENT.IDREFPARENT,0) WHEN '' THEN 0 ELSE 1 END AS ALT, CASE CMDCLIENT.IDTVA WHEN 0 THEN '0' ELSE '1' END AS TVA, LGNCMDCLIENT.IDREFPARENT AS IDREFPARENT, LGNCMDCLIENT.IDLGNCMDCLIENT ,LGNCMDCLIENT.QTE, LGNCMDCLIENT.DELAIS, LGNCMDCLIENT.SELECTION, LGNCMDCLIENT.PRIXUNITV, LGNCMDCLIENT.PRIXREMISE, DEVISE.LIBELLE AS LIBELLEDEVISE, LGNCMDCLIENT.IDDEVISEV, LGNCMDCLIENT.CERTIFICATION,  ")
        ' REVISION and COPY come back as placeholders and are filled per line in the loop.
        req.Append("'' AS REVISION, REF.PN, ")
        req.Append("CONTACTCMDCLIENT.PRENOM + ' ' + CONTACTCMDCLIENT.NOM AS ATTENTION, CONTACTCMDCLIENT.FAX, CONTACTCMDCLIENT.TEL, CONTACTCMDCLIENT.MAIL, DEPARTEMENT.LIBELLE AS DEPARTEMENT, ' ' AS COPY,")
        ' Converted unit price and discounted total use the client's currency when TIERS.IDDEVISE
        ' is above 0, otherwise the order's currency, at the line's EXCHANGERATEDATE. The DEVISE_1
        ' join uses the same rule, so DEVISECLIENT labels these amounts.
        req.Append("dbo.CONVERSIONDEVISE2(PRIXUNITV,IDDEVISEV, CASE WHEN ISNULL(TIERS.IDDEVISE,0)>0 then TIERS.IDDEVISE else CMDCLIENT.IDDEVISE end,EXCHANGERATEDATE,1,TIERS.IDTIERS) AS PRIXUNITVDEVISECONVERTIE,")
        req.Append("dbo.CONVERSIONDEVISE2(PRIXREMISE*QTE,IDDEVISEV,CASE WHEN ISNULL(TIERS.IDDEVISE,0)>0 then TIERS.IDDEVISE else CMDCLIENT.IDDEVISE end,EXCHANGERATEDATE,1,TIERS.IDTIERS) AS TOTALDEVISECONVERTIE,")
        ' This total uses the undiscounted unit price and always converts to the order currency,
        ' labelled by LIBELLETOTALDEVISE.
        req.Append("dbo.CONVERSIONDEVISE2(PRIXUNITV*QTE,IDDEVISEV,CMDCLIENT.IDDEVISE,EXCHANGERATEDATE,1,TIERS.IDTIERS) AS TOTALDEVISEREQUISITION,")
        req.Append("DEVISEREQUISITION.LIBELLE AS LIBELLETOTALDEVISE,")
        ' Site columns start as empty strings and PREMIER as int 0. The loop overwrites them, and
        ' if no single site row is found they stay empty.
        req.Append("'' AS NOMSITE, '' AS ADRESSE1, '' AS ADRESSE2, '' AS ADRESSE3, '' AS VILLE, '' AS ADRESSESITE, '' AS TELSITE, '' AS FAXSITE, '' AS MAILSITE, '' AS WEBSITE, '' AS DEVISESITE, '' AS MOV, '' AS MLV, '' AS CHARGEAOG, CAST(0 AS int) AS PREMIER, ")
        req.Append("CONTACTCMDCLIENT.PRENOM AS PRENOMCLIENT, ")
        req.Append("DEVISE_1.LIBELLE AS DEVISECLIENT, ")
        req.Append("CRITICITE.LIBELLEIMP AS CRITICITE, ")
        req.Append("REF.IDREF, ")
        req.Append("REF.DANGEREUX, ")
        req.Append("LGNCMDCLIENT.MOQ, ")
        req.Append("LGNCMDCLIENT.ITEM, ")
        req.Append("UOM.LIBELLE AS LIBELLEUOM, ")
        req.Append("TIERS.IDDEVISE AS IDDEVISECLIENT, ")
        req.Append("TVA.LIBELLE AS LIBELLETVA, ")
        req.Append("CMDCLIENT.IDSITE, ")
        ' ENSTOCK is 'STOCK' when the line's origin third party has a type labelled 'D', else
        ' 'CMD'.
        req.Append("CASE (SELECT TYPETIERS.LIBELLE  FROM TYPETIERS INNER JOIN TIERSTYPETIERS ON TYPETIERS.IDTYPETIERS = TIERSTYPETIERS.IDTYPETIERS ")
        req.Append("WHERE TIERSTYPETIERS.IDTIERS = LGNCMDCLIENT.IDTIERSORIGINE AND TYPETIERS.LIBELLE = 'D') WHEN 'D' THEN 'STOCK' ELSE 'CMD' END AS ENSTOCK, ")
        ' A delivery site named 'Main Outlet' or 'Site principal' prints as the client's name
        ' instead. The billing-side and forwarder blocks below apply the same substitution, the
        ' forwarder using its own name.
        req.Append("CASE WHEN INFOSCMDCLIENT.FNOMSITE = 'Main Outlet' OR INFOSCMDCLIENT.FNOMSITE = 'Site principal' THEN TIERS.NOM ELSE INFOSCMDCLIENT.FNOMSITE END AS FNOMSITE, INFOSCMDCLIENT.FADRESSE1, INFOSCMDCLIENT.FADRESSE2, INFOSCMDCLIENT.FADRESSE3, INFOSCMDCLIENT.FZC, INFOSCMDCLIENT.FVILLE, INFOSCMDCLIENT.FETAT, PAYSF.LIBELLE AS FPAYS, INFOSCMDCLIENT.FTEL, INFOSCMDCLIENT.FFAX, INFOSCMDCLIENT.FMAIL, ")
        req.Append("CASE WHEN INFOSCMDCLIENT.LNOMSITE = 'Main Outlet' OR INFOSCMDCLIENT.LNOMSITE = 'Site principal' THEN TIERS.NOM ELSE INFOSCMDCLIENT.LNOMSITE END AS LNOMSITE, INFOSCMDCLIENT.LADRESSE1, INFOSCMDCLIENT.LADRESSE2, INFOSCMDCLIENT.LADRESSE3, INFOSCMDCLIENT.LZC, INFOSCMDCLIENT.LVILLE, INFOSCMDCLIENT.LETAT, PAYSL.LIBELLE AS LPAYS, INFOSCMDCLIENT.LTEL, INFOSCMDCLIENT.LFAX, INFOSCMDCLIENT.LMAIL, ")
        req.Append("TRANSITAIRE.CODE AS TCODE, TRANSITAIRE.NOM AS TNOM, CASE WHEN INFOSCMDCLIENT.TNOMSITE = 'Main Outlet' OR INFOSCMDCLIENT.TNOMSITE = 'Site principal' THEN TRANSITAIRE.NOM ELSE INFOSCMDCLIENT.TNOMSITE END AS TNOMSITE, INFOSCMDCLIENT.TADRESSE1, INFOSCMDCLIENT.TADRESSE2, INFOSCMDCLIENT.TADRESSE3, INFOSCMDCLIENT.TZC, INFOSCMDCLIENT.TVILLE, INFOSCMDCLIENT.TETAT, PAYST.LIBELLE AS TPAYS, INFOSCMDCLIENT.TTEL, INFOSCMDCLIENT.TFAX, INFOSCMDCLIENT.TMAIL, ")
        req.Append("TRANSITAIRE.NOM AS FORWARDINGAGENT, COMPTE.LIBELLE AS ACCOUNT, ")
        req.Append("LGNCMDCLIENT.EXCHANGERATEDATE ")
        req.Append("FROM LGNCMDCLIENT ")
        ' The RIGHT JOIN starts from CMDCLIENT, but the SELECTION = 1 filter keeps only rows that
        ' have a selected line, so every returned row carries an IDLGNCMDCLIENT.
        req.Append("RIGHT JOIN CMDCLIENT ON CMDCLIENT.IDCMDCLIENT = LGNCMDCLIENT.IDCMDCLIENT ")
        req.Append("LEFT JOIN UTILISATEUR ON UTILISATEUR.IDUTILISATEUR = CMDCLIENT.IDOPSTATUT ")
        req.Append("LEFT JOIN TIERS ON TIERS.IDTIERS = CMDCLIENT.IDCLIENT ")
        req.Append("LEFT JOIN INFOSCLIENT ON INFOSCLIENT.IDTIERS = TIERS.IDTIERS ")
        req.Append("LEFT JOIN DEVISE DEVISE_1 ON DEVISE_1.IDDEVISE = CASE WHEN ISNULL(TIERS.IDDEVISE,0)>0 THEN TIERS.IDDEVISE ELSE CMDCLIENT.IDDEVISE END ")
        req.Append("LEFT JOIN DELAISPAIEMENT ON DELAISPAIEMENT.IDDELAISPAIEMENT = CMDCLIENT.IDDELAISPAIEMENT ")
        req.Append("LEFT JOIN MODEPAIEMENT ON MODEPAIEMENT.IDMODEPAIEMENT = CMDCLIENT.IDMODEPAIEMENT ")
        ' Only the default contact (DEFAUT = 1) feeds ATTENTION and the contact columns.
        ' Non-default contacts are listed later as COPY.
        req.Append("LEFT JOIN CONTACTCMDCLIENT ON CONTACTCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT AND CONTACTCMDCLIENT.DEFAUT = 1 ")
        req.Append("LEFT JOIN CRITICITE ON CRITICITE.IDCRITICITE = CMDCLIENT.IDCRITICITE ")
        req.Append("LEFT JOIN TVA ON TVA.IDTVA = CMDCLIENT.IDTVA ")
        req.Append("LEFT JOIN INFOSCMDCLIENT ON INFOSCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT ")
        req.Append("LEFT JOIN PAYS AS PAYSF ON PAYSF.IDPAYS = INFOSCMDCLIENT.FIDPAYS ")
        req.Append("LEFT JOIN PAYS AS PAYSL ON PAYSL.IDPAYS = INFOSCMDCLIENT.LIDPAYS ")
        req.Append("LEFT JOIN PAYS AS PAYST ON PAYST.IDPAYS = INFOSCMDCLIENT.TIDPAYS ")
        req.Append("LEFT JOIN TIERS AS TRANSITAIRE ON TRANSITAIRE.IDTIERS = INFOSCMDCLIENT.IDTRANSITAIRE ")
        req.Append("LEFT JOIN COMPTE ON COMPTE.IDCOMPTE = INFOSCMDCLIENT.IDCOMPTE ")
        req.Append("LEFT JOIN COND ON COND.IDCOND = LGNCMDCLIENT.IDCOND ")
        req.Append("LEFT JOIN UOM ON UOM.IDUOM = LGNCMDCLIENT.IDUOMV ")
        req.Append("LEFT JOIN REF ON REF.IDREF = LGNCMDCLIENT.IDREF ")
        req.Append("LEFT JOIN DESCRIPTION ON DESCRIPTION.IDDESCRIPTION = REF.IDDESCRIPTION ")
        req.Append("LEFT JOIN INCOTERM ON INCOTERM.IDINCOTERM = LGNCMDCLIENT.IDINCOTERM ")
        req.Append("LEFT JOIN DEVISE ON DEVISE.IDDEVISE = LGNCMDCLIENT.IDDEVISEV ")
        req.Append("LEFT JOIN DEVISE DEVISEREQUISITION ON DEVISEREQUISITION.IDDEVISE = CMDCLIENT.IDDEVISE ")
        req.Append("LEFT JOIN DEPARTEMENT ON CONTACTCMDCLIENT.IDDEPARTEMENT = DEPARTEMENT.IDDEPARTEMENT ")
        req.Append("WHERE LGNCMDCLIENT.SELECTION = 1 AND CMDCLIENT.IDCMDCLIENT IN " & listeIDs.ToString & " ")
        ' Sorting by NUMDOC then RANG keeps each order's lines together and in line order. The
        ' loop detects a new order only when IDCMDCLIENT changes from the previous row.
        req.Append("ORDER BY CMDCLIENT.NUMDOC, LGNCMDCLIENT.RANG ASC")
        Dim dtdetails As DataTable = dbAccess.executeRequeteSelect(req.ToString, -1).Tables(0).Copy

        'traitement des infos a ajouter
        If dtdetails.Rows.Count > 0 Then
            ' Starting at 0, the first row is treated as a new order for any non-zero order ID.
            ' IDSITE works the same way for the site block.
            Dim IDCMDCLIENT As Integer = 0
            Dim IDSITE As Integer = 0
            Dim tmprevision As Integer = 0
            Dim dtcpy As DataTable
            Dim dtcontact As DataTable
            Dim oldDate As Date
            Dim contactsCopie As New System.Text.StringBuilder
            Dim rwcarac As DataRow
            Dim detailsImpPN As DTS_Infossite_Print
            Dim texteAdresseSite As New System.Text.StringBuilder
            Dim dtTMP_cpy As DataTable
            Dim adressesite() As String
            Dim dtsite As DataTable
            Dim tmpResults As System.Text.StringBuilder

            For i = 0 To dtdetails.Rows.Count - 1
                'copy
                If IDCMDCLIENT <> dtdetails.Rows(i).Item("IDCMDCLIENT") Then
                    IDCMDCLIENT = dtdetails.Rows(i).Item("IDCMDCLIENT")
                    ' Non-default contacts of the order, each as "first last". They are joined
                    ' with carriage returns, so two contacts give the first name pair, Chr(13),
                    ' then the second.
                    dtTMP_cpy = dbAccess.executeRequeteSelect("SELECT CONTACTCMDCLIENT.PRENOM + "" "" + CONTACTCMDCLIENT.NOM AS COPY FROM CONTACTCMDCLIENT WHERE CONTACTCMDCLIENT.DEFAUT = 0 AND CONTACTCMDCLIENT.IDCMDCLIENT = " & IDCMDCLIENT, -1).Tables(0)
                    ' The builder is cleared for every new order so an order with no copy contacts
                    ' prints an empty COPY, not the previous order's list.
                    contactsCopie.Remove(0, Len(contactsCopie.ToString))
                    If dtTMP_cpy.Rows.Count > 0 Then
                        For c = 0 To dtTMP_cpy.Rows.Count - 1
                            If c <> 0 Then contactsCopie.Append(Chr(13))
                            contactsCopie.Append(dtTMP_cpy.Rows(c).Item("COPY"))
                        Next
                    End If

                    'Recupere le numéro de version  
                    If REVISION = -1 Then
                        req.Remove(0, Len(req.ToString))
                        ' Highest NUMVERSION among the order's send records. It is read once per
                        ' order and written on each of its lines below.
                        req.Append("SELECT MAX(dbo.INFOSENVOICMDCLIENT.NUMVERSION) AS VERSION FROM CMDCLIENT INNER JOIN INFOSENVOICMDCLIENT ON CMDCLIENT.IDCMDCLIENT = dbo.INFOSENVOICMDCLIENT.IDCMDCLIENT GROUP BY CMDCLIENT.IDCMDCLIENT HAVING (CMDCLIENT.IDCMDCLIENT = " & IDCMDCLIENT & ")")
                        tmprevision = dbAccess.executeRequeteSelectUnique(req.ToString, -1)
                    End If

                    'marque la premiere ligne
                    dtdetails.Rows(i).Item("PREMIER") = 1

                    oldDate = dtdetails.Rows(i).Item("DATECMD")
                Else
                    dtdetails.Rows(i).Item("PREMIER") = 0
                End If
                dtdetails.Rows(i).Item("COPY") = contactsCopie.ToString
                If REVISION = -1 Then
                    dtdetails.Rows(i).Item("REVISION") = tmprevision
                Else
                    dtdetails.Rows(i).Item("REVISION") = REVISION
                End If
                req.Remove(0, Len(req.ToString))

                'Dans le cas d une commande avec du PN impression certification selection
                If TypeOf dtdetails.Rows(i).Item("IDLGNCMDCLIENT") IsNot DBNull And LignesPN IsNot Nothing Then
                    'Test ci le pn est un PN certifié ou non / Ne pas imprimer les certifs avec PN de stock (non certifier)
                    If LignesPN(i).ImpressionCertification Then
                        'Verifie si le PN de la ligne provient du stock ou non 
                        Dim nbPnLgncmdStock As Integer = dbAccess.executeRequeteSelectUnique("select count(*) from depot where idtiers = (select idtiersorigine from lgncmdclient where idlgncmdclient = " & dtdetails.Rows(i).Item("IDLGNCMDCLIENT") & ")", -1)
                        Dim elementContenantLaCertification As String
                        Dim idDocReference As Integer
                        If nbPnLgncmdStock = 0 Then
                            elementContenantLaCertification = "CERTIF_LGNCMDCLIENT"
                            idDocReference = dtdetails.Rows(i).Item("IDLGNCMDCLIENT")
                        Else
                            elementContenantLaCertification = "CERTIF_LGNE"
                            idDocReference = dbAccess.executeRequeteSelectUnique("select idlgne from vlgncmdclient_lgne where idlgncmdclient = " & dtdetails.Rows(i).Item("IDLGNCMDCLIENT"), -1)
                        End If

                        'Cert line level, Garde plusieurs certifs
                        Dim requeteCertif As New System.Text.StringBuilder
                        ' The table name chosen above is spliced into every part of the query, so
                        ' both tables must have IDCERTIF and IDdocparent columns.
                        requeteCertif.Append("SELECT CERTIFICATION.LIBELLE, " & elementContenantLaCertification & ".iddocparent as IDLGNCMDCLIENT ")
                        requeteCertif.Append("FROM " & elementContenantLaCertification & " ")
                        requeteCertif.Append("LEFT OUTER JOIN CERTIFICATION ON " & elementContenantLaCertification & ".IDCERTIF = CERTIFICATION.IDCERTIFICATION ")
                        requeteCertif.Append("WHERE " & elementContenantLaCertification & ".IDdocparent = " & idDocReference)
                        Dim dtCertificationReference As DataTable = dbAccess.executeRequeteSelect(requeteCertif.ToString, -1).Tables(0).Copy

                        ' Several certifications become one row joined by ", ", for example two
                        ' labels X and Y give "X, Y". No row is added when none are found.
                        If dtCertificationReference.Rows.Count > 0 Then
                            Dim libCertif As New System.Text.StringBuilder
                            For j = 0 To dtCertificationReference.Rows.Count - 1
                                If j <> 0 Then libCertif.Append(", ")
                                libCertif.Append(dtCertificationReference.Rows(j).Item("LIBELLE"))
                            Next

                            Dim nLIG As DataRow
                            nLIG = dtcmdcaract.NewRow
                            nLIG("IDLGNCMDCLIENT") = dtdetails.Rows(i).Item("IDLGNCMDCLIENT")
                            nLIG("LIBELLE") = "Certification : "
                            nLIG("VALEUR") = libCertif.ToString
                            dtcmdcaract.Rows.Add(nLIG)
                        End If
                    End If
                End If

                ' The site block is only re-read when IDSITE changes. Consecutive lines of the
                ' same site reuse dtsite, texteAdresseSite and adressesite.
                If IDSITE <> dtdetails.Rows(i).Item("IDSITE") Then
                    ' ReDim resets all eight slots to Nothing for each new site, so a field
                    ' missing on this site is not carried over from the previous one. Slots 0-2
                    ' hold address lines, 3 the postcode/city/state/country line, 4 tel, 5 fax, 6
                    ' mail and 7 web.
                    ReDim adressesite(7)
                    IDSITE = dtdetails.Rows(i).Item("IDSITE")

                    'recup site
                    req.Remove(0, Len(req.ToString))
                    req.Append("SELECT TIERS.NOM, DEVISE.LIBELLE AS DEVISESITE, COORD.ADRESSE1, COORD.ADRESSE2, COORD.ADRESSE3, COORD.ZC, COORD.ETAT, COORD.VILLE, PAYS.LIBELLE, COORD.TEL, COORD.FAX, COORD.MAIL, INFOSSITE.SITEWEB,  INFOSSITE.MOV, INFOSSITE.MLV, INFOSSITE.CHARGEAOG ")
                    req.Append("FROM COORD ")
                    req.Append("RIGHT OUTER JOIN INFOSSITE ")
                    req.Append("LEFT OUTER JOIN DEVISE ")
                    req.Append("RIGHT OUTER JOIN TIERS ON DEVISE.IDDEVISE = TIERS.IDDEVISE ON INFOSSITE.IDTIERS = TIERS.IDTIERS ON COORD.IDTIERS = TIERS.IDTIERS ")
                    req.Append("LEFT OUTER JOIN PAYS ON COORD.IDPAYS = PAYS.IDPAYS ")
                    ' Only coordinates with IDTYPE = 1 are read for the site's third party.
                    req.Append("WHERE (COORD.IDTYPE = 1) AND (INFOSSITE.IDTIERS = " & dtdetails.Rows(i).Item("IDSITE") & ")")
                    dtsite = dbAccess.executeRequeteSelect(req.ToString, -1).Tables(0).Copy

                    'traitement des infos site si le detachement est trouvé
                    If dtsite.Rows.Count = 1 Then
                        texteAdresseSite.Remove(0, Len(texteAdresseSite.ToString))
                        If Converter.ConvertDBNull(dtsite.Rows(0).Item("ADRESSE1"), "") <> "" Then
                            texteAdresseSite.Append(dtsite.Rows(0).Item("ADRESSE1"))
                            texteAdresseSite.Append(Chr(13))
                            adressesite(0) = dtsite.Rows(0).Item("ADRESSE1")
                        End If
                        If Converter.ConvertDBNull(dtsite.Rows(0).Item("ADRESSE2"), "") <> "" Then
                            texteAdresseSite.Append(dtsite.Rows(0).Item("ADRESSE2"))
                            texteAdresseSite.Append(Chr(13))
                            adressesite(1) = dtsite.Rows(0).Item("ADRESSE2")
                        End If
                        If Converter.ConvertDBNull(dtsite.Rows(0).Item("ADRESSE3"), "") <> "" Then
                            texteAdresseSite.Append(dtsite.Rows(0).Item("ADRESSE3"))
                            texteAdresseSite.Append(Chr(13))
                            adressesite(2) = dtsite.Rows(0).Item("ADRESSE3")
                        End If
                        ' The postcode, city, state and country are joined with spaces and trimmed
                        ' only at the ends. For example "75001", "Paris", "" and "France" give
                        ' "75001 Paris  France", with the inner double space kept. This line is
                        ' always appended, even when empty.
                        texteAdresseSite.Append(Trim(Converter.ConvertDBNull(dtsite.Rows(0).Item("ZC"), "") & " " & Converter.ConvertDBNull(dtsite.Rows(0).Item("VILLE"), "") & " " & Converter.ConvertDBNull(dtsite.Rows(0).Item("ETAT"), "") & " " & Converter.ConvertDBNull(dtsite.Rows(0).Item("LIBELLE"), "")))
                        texteAdresseSite.Append(Chr(13))
                        adressesite(3) = Trim(Converter.ConvertDBNull(dtsite.Rows(0).Item("ZC"), "") & " " & Converter.ConvertDBNull(dtsite.Rows(0).Item("VILLE"), "") & " " & Converter.ConvertDBNull(dtsite.Rows(0).Item("ETAT"), "") & " " & Converter.ConvertDBNull(dtsite.Rows(0).Item("LIBELLE"), ""))
                        If Converter.ConvertDBNull(dtsite.Rows(0).Item("TEL"), "") <> "" Then
                            texteAdresseSite.Append("Tel : " & dtsite.Rows(0).Item("TEL"))
                            texteAdresseSite.Append(Chr(13))
                            adressesite(4) = "Tel : " & dtsite.Rows(0).Item("TEL")
                        End If
                        If Converter.ConvertDBNull(dtsite.Rows(0).Item("FAX"), "") <> "" Then
                            texteAdresseSite.Append("Fax : " & dtsite.Rows(0).Item("FAX"))
                            texteAdresseSite.Append(Chr(13))
                            adressesite(5) = "Fax : " & dtsite.Rows(0).Item("FAX")
                        End If
                        If Converter.ConvertDBNull(dtsite.Rows(0).Item("MAIL"), "") <> "" Then
                            texteAdresseSite.Append("E-mail : " & dtsite.Rows(0).Item("MAIL"))
                            texteAdresseSite.Append(Chr(13))
                            adressesite(6) = "E-mail : " & dtsite.Rows(0).Item("MAIL")
                        End If
                        If Converter.ConvertDBNull(dtsite.Rows(0).Item("SITEWEB"), "") <> "" Then
                            texteAdresseSite.Append("Web site : " & dtsite.Rows(0).Item("SITEWEB"))
                            texteAdresseSite.Append(Chr(13))
                            adressesite(7) = "Web site : " & dtsite.Rows(0).Item("SITEWEB")
                        End If
                    End If
                End If

                'ajoute les infos site au tableau
                If dtsite.Rows.Count = 1 Then
                    dtdetails.Rows(i).Item("NOMSITE") = dtsite.Rows(0).Item("NOM")
                    dtdetails.Rows(i).Item("ADRESSESITE") = texteAdresseSite.ToString
                    dtdetails.Rows(i).Item("ADRESSE1") = adressesite(0)
                    dtdetails.Rows(i).Item("ADRESSE2") = adressesite(1)
                    dtdetails.Rows(i).Item("ADRESSE3") = adressesite(2)
                    dtdetails.Rows(i).Item("VILLE") = adressesite(3)
                    dtdetails.Rows(i).Item("TELSITE") = adressesite(4)
                    dtdetails.Rows(i).Item("FAXSITE") = adressesite(5)
                    dtdetails.Rows(i).Item("MAILSITE") = adressesite(6)
                    dtdetails.Rows(i).Item("WEBSITE") = adressesite(7)
                    dtdetails.Rows(i).Item("DEVISESITE") = dtsite.Rows(0).Item("DEVISESITE")
                    dtdetails.Rows(i).Item("MOV") = dtsite.Rows(0).Item("MOV")
                    dtdetails.Rows(i).Item("MLV") = dtsite.Rows(0).Item("MLV")
                    dtdetails.Rows(i).Item("CHARGEAOG") = dtsite.Rows(0).Item("CHARGEAOG")
                End If

                'Alternates & haz mat & otherData & efectivité
                If Not TypeOf (dtdetails.Rows(i).Item("IDLGNCMDCLIENT")) Is DBNull Then
                    'recup IDREF de l'article de l'AOG pour tester alt si pas alt
                    If LignesPN IsNot Nothing Then
                        ' An alternate line with the alternate option set looks up the relation
                        ' label between IDREF and this line's reference. IDREF is the reference of
                        ' the latest earlier row that took one of the Else branches below, or 0
                        ' before any such row.
                        If dtdetails.Rows(i).Item("ALT") And LignesPN(i).ImpressionTypeAlternate Then
                            req.Remove(0, Len(req.ToString))
                            req.Append("Select RELATIONTYPEINTERCHANGE.LIBELLE ")
                            req.Append("FROM INTERCHANGE ")
                            req.Append("LEFT OUTER JOIN RELATIONTYPEINTERCHANGE ON INTERCHANGE.IDRELATION = RELATIONTYPEINTERCHANGE.IDRELATION ")
                            req.Append("WHERE (INTERCHANGE.IDREF1 = " & IDREF & ") AND (INTERCHANGE.IDREF2 = " & dtdetails.Rows(i).Item("IDREF") & ")")
                            ' An empty result adds nothing, because vbNullString compares equal to
                            ' an empty string.
                            Dim txttype_altern As String = dbAccess.executeRequeteSelectUnique(req.ToString, -1)
                            If txttype_altern <> vbNullString Then
                                Dim nLIG As DataRow
                                nLIG = dtcmdcaract.NewRow
                                nLIG("IDLGNCMDCLIENT") = dtdetails.Rows(i).Item("IDLGNCMDCLIENT")
                                nLIG("LIBELLE") = "Type of alternate : "
                                nLIG("VALEUR") = txttype_altern
                                dtcmdcaract.Rows.Add(nLIG)
                            End If
                        Else
                            'recup IDREF article demandé pour eviter les alternates
                            IDREF = Converter.ConvertDBNull(dtdetails.Rows(i).Item("IDREF"), -1)
                        End If
                    Else
                        'recup IDREF article demandé pour eviter les alternates
                        IDREF = Converter.ConvertDBNull(dtdetails.Rows(i).Item("IDREF"), -1)
                    End If

                    If LignesPN IsNot Nothing Then
                        'ajoute les haz mat
                        If Converter.ConvertDBNull(dtdetails.Rows(i).Item("DANGEREUX"), False) And LignesPN(i).ImpressionHazMaterial Then
                            Dim nLIG As DataRow
                            nLIG = dtcmdcaract.NewRow
                            nLIG("IDLGNCMDCLIENT") = dtdetails.Rows(i).Item("IDLGNCMDCLIENT")
                            nLIG("LIBELLE") = "Hazardous Material"
                            nLIG("VALEUR") = ""
                            dtcmdcaract.Rows.Add(nLIG)
                        End If

                        req.Remove(0, Len(req.ToString))
                    End If

                    'recup Other data
                    If LignesPN IsNot Nothing Then
                        If LignesPN(i).ImpressionOtherData Then
                            ' Column aliases become printed labels: each non-null column gives a
                            ' row labelled with its alias plus " :", for example "Military spec
                            ' :". Renaming an alias changes the printed text.
                            req.Append("SELECT DOCUMENTATION.LIBELLE + ' / ' + REF.NUMDOCUMENTATION AS [Documentation / N°] , MILSPEC.LIBELLE AS [Military spec], TITRETARIF.LIBELLE AS [Custom tarif heading], OTANSPEC.LIBELLE AS [NATO spec], LICENCEIMPORT.LIBELLE AS [Import license] , autrespec.libelle as [Other spec] ")
                            req.Append("FROM REF ")
                            req.Append("LEFT OUTER JOIN DOCUMENTATION ON REF.IDDOCUMENTATION = DOCUMENTATION.IDDOCUMENTATION ")
                            req.Append("LEFT OUTER JOIN MILSPEC ON REF.IDMILSPEC = MILSPEC.IDMILSPEC ")
                            req.Append("LEFT OUTER JOIN TITRETARIF ON REF.IDTITRETARIF = TITRETARIF.IDTITRETARIF ")
                            req.Append("LEFT OUTER JOIN OTANSPEC ON REF.IDOTANSPEC = OTANSPEC.IDOTANSPEC ")
                            req.Append("LEFT OUTER JOIN LICENCEIMPORT ON REF.IDLICENCEIMPORT = LICENCEIMPORT.IDLICENCEIMPORT ")
                            req.Append("left join autrespec on autrespec.idautrespec=ref.idautrespec ")
                            ' A line without a reference uses -1, which matches no REF row, so no
                            ' rows are added.
                            req.Append("WHERE REF.IDREF = " & Converter.ConvertDBNull(dtdetails.Rows(i).Item("IDREF"), -1))
                            Dim dtODINFO As DataTable = dbAccess.executeRequeteSelect(req.ToString, -1).Tables(0).Copy

                            Dim nLIG As DataRow
                            For Each rd As DataRow In dtODINFO.Rows
                                For c = 0 To dtODINFO.Columns.Count - 1
                                    If TypeOf (rd(dtODINFO.Columns(c).ColumnName)) IsNot DBNull Then
                                        nLIG = dtcmdcaract.NewRow
                                        nLIG("IDLGNCMDCLIENT") = dtdetails.Rows(i).Item("IDLGNCMDCLIENT")
                                        nLIG("LIBELLE") = dtODINFO.Columns(c).ColumnName & " :"
                                        nLIG("VALEUR") = rd(dtODINFO.Columns(c).ColumnName)
                                        dtcmdcaract.Rows.Add(nLIG)
                                    End If
                                Next
                            Next
                            req.Remove(0, Len(req.ToString))
                        End If
                    End If

                    'Effectivity
                    If LignesPN IsNot Nothing Then
                        If LignesPN(i).ImpressionEffectivity Then
                            ' All effectivity labels of the reference are joined by ", " into one
                            ' "Effectivity : " row.
                            req.Append("Select EFFECTIVITE.LIBELLE ")
                            req.Append("FROM REFEFFECTIVITE ")
                            req.Append("LEFT OUTER JOIN EFFECTIVITE ON REFEFFECTIVITE.IDEFFECTIVITE = EFFECTIVITE.IDEFFECTIVITE ")
                            req.Append("WHERE REFEFFECTIVITE.IDREF = " & Converter.ConvertDBNull(dtdetails.Rows(i).Item("IDREF"), -1))
                            Dim dteffect As DataTable = dbAccess.executeRequeteSelect(req.ToString, -1).Tables(0).Copy
                            If dteffect.Rows.Count > 0 Then
                                Dim Effectivity As New System.Text.StringBuilder
                                For j = 0 To dteffect.Rows.Count - 1
                                    If j <> 0 Then Effectivity.Append(", ")
                                    Effectivity.Append(dteffect.Rows(j).Item("LIBELLE"))
                                Next

                                Dim nLIG As DataRow
                                nLIG = dtcmdcaract.NewRow
                                nLIG("IDLGNCMDCLIENT") = dtdetails.Rows(i).Item("IDLGNCMDCLIENT")
                                nLIG("LIBELLE") = "Effectivity : "
                                nLIG("VALEUR") = Effectivity.ToString
                                dtcmdcaract.Rows.Add(nLIG)
                            End If

                            req.Remove(0, Len(req.ToString))
                        End If
                    End If

                    'recup infos kit
                    If LignesPN IsNot Nothing Then
                        Dim cConvNothing As New CConvert
                        Dim idrefart_kit As Integer = cConvNothing.ConvertDBNull(dtdetails.Rows(i).Item("IDREF"), -1)


                        ' The first line's kit table becomes dtdetailskit, and later lines are
                        ' merged into it, so the table's schema comes from the first call.
                        If dtdetailskit Is Nothing Then
                            dtdetailskit = CPN.getTableKitPrint(dbAccess, LignesPN(i).ImpressionKit, idrefart_kit, dtdetails.Rows(i).Item("IDLGNCMDCLIENT"), "IDLGNCMDCLIENT")
                        Else
                            dtdetailskit.Merge(CPN.getTableKitPrint(dbAccess, LignesPN(i).ImpressionKit, idrefart_kit, dtdetails.Rows(i).Item("IDLGNCMDCLIENT"), "IDLGNCMDCLIENT"))
                        End If
                    Else
                        If dtdetailskit Is Nothing Then
                            dtdetailskit = CPN.getTableKitPrint(dbAccess, False, -1, -1, "IDLGNCMDCLIENT") 'ramene une table vide
                        Else
                            dtdetailskit.Merge(CPN.getTableKitPrint(dbAccess, False, -1, -1, "IDLGNCMDCLIENT")) 'ramene une table vide
                        End If
                    End If
                End If
            Next

            'Commentaires
            req.Remove(0, Len(req.ToString))
            ' Comments are read for every line of the orders, selected or not. The LEFT join also
            ' returns lines without comments, with a null VALEUR, and all rows are ordered by
            ' comment RANG across lines.
            req.Append("SELECT ")
            req.Append("LGNCMDCLIENT.IDLGNCMDCLIENT, COMLGNCMDCLIENT.VALEUR ")
            req.Append("FROM LGNCMDCLIENT ")
            req.Append("LEFT OUTER JOIN COMLGNCMDCLIENT ON COMLGNCMDCLIENT.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT ")
            req.Append("WHERE LGNCMDCLIENT.IDCMDCLIENT IN " & listeIDs.ToString & " ")
            req.Append("ORDER BY COMLGNCMDCLIENT.RANG")
            Dim dtCommentaires As DataTable = dbAccess.executeRequeteSelect(req.ToString, -1).Tables(0).Copy

            'recup caract radio
            req.Remove(0, Len(req.ToString))
            If LignesPN IsNot Nothing Then
                ' List-type characteristics store a VALEURCARACT ID in VALEUR. It is cast to int
                ' and resolved to its label, and rows whose label resolves to null are excluded by
                ' the WHERE clause.
                req.Append("SELECT CARACTLGNCMDCLIENT.IDLGNCMDCLIENT, CARACT.LIBELLE AS LIBELLECARACT, ")
                req.Append("(SELECT LIBELLE FROM VALEURCARACT WHERE IDVALEURCARACT = CAST(CARACTLGNCMDCLIENT.VALEUR AS int)) AS VALEUR ")
                req.Append("FROM CARACTLGNCMDCLIENT ")
                req.Append("RIGHT OUTER JOIN CARACT ON CARACTLGNCMDCLIENT.IDCARACT = CARACT.IDCARACT ")
                req.Append("LEFT OUTER JOIN LGNCMDCLIENT ON CARACTLGNCMDCLIENT.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT ")
                req.Append("WHERE (CARACT.LISTE = 1) AND (LGNCMDCLIENT.IDCMDCLIENT IN " & listeIDs.ToString & ") AND (NOT((SELECT LIBELLE FROM VALEURCARACT WHERE IDVALEURCARACT = CAST(CARACTLGNCMDCLIENT.VALEUR AS int)) IS NULL)) ")
                req.Append("ORDER BY CARACT.LIBELLE")
                Dim dtdetailscaract As DataTable = dbAccess.executeRequeteSelect(req.ToString, -1).Tables(0).Copy
                For Each drow As DataRow In dtdetailscaract.Rows
                    'contrôle les lignes de caract à imprimer
                    If CritereImpression(drow, LignesPN) Then
                        ' Rows kept by CritereImpression are appended to the same characteristics
                        ' table, with LIBELLECARACT renamed to LIBELLE so the columns line up.
                        rwcarac = dtcmdcaract.NewRow
                        rwcarac.Item("IDLGNCMDCLIENT") = drow.Item("IDLGNCMDCLIENT")
                        rwcarac.Item("LIBELLE") = drow.Item("LIBELLECARACT")
                        rwcarac.Item("VALEUR") = drow.Item("VALEUR")
                        dtcmdcaract.Rows.Add(rwcarac)
                    End If
                Next
            End If

            ' These names are how the tables are found inside the returned DataSet, and renaming
            ' one changes what consumers see.
            dtdetails.TableName = "Table"
            dtCommentaires.TableName = "COMMENTAIRE"
            dtcmdcaract.TableName = "CARACTERISTIQUEVALEUR"

            ds.Tables.Add(dtdetails)
            ds.Tables.Add(dtCommentaires)
            ds.Tables.Add(dtcmdcaract)
            ds.Tables.Add(dtdetailskit)

            'Ajout des infos site pour entete impression
            detailsImpPN = CSite.getInfosPrint(dbAccess, IDSITE)
            ' The header table is copied because a DataTable that already belongs to another
            ' DataSet cannot be added to this one.
            ds.Tables.Add(detailsImpPN.TBL_INFOSSITE_PRINT.Copy)
        End If

        Return ds
    End Function
End Class
