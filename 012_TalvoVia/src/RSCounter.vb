' Counts database rows for each list the client shows, one Spread value per count. getTotalCounter
' opens the connection held in dbAccess and picks a fixed SQL COUNT by the Spread value. Where the
' count is scoped to one record, it splices the ids from the ID array into the query. It runs the
' query through executeRequeteSelectUnique and closes the connection in Finally before returning
' the number. Many cases come in pairs: one counts rows not yet linked to a record, the other
' counts the rows already linked for the same id.
Imports DRADEREX_DBTools

''' <summary>
''' RSCounter overrides GetServiceName from RSSPM, and every count it makes goes through the single
''' dbAccess instance below.
''' </summary>
Public Class RSCounter
    Inherits RSSPM

    ''' <summary>
    ''' One CDBAccess per RSCounter, created with the instance and reused by every getTotalCounter
    ''' call on it. Each call opens it on entry and closes it in Finally.
    ''' </summary>
    Dim dbAccess As New CDBAccess

    ''' <summary>
    ''' Selects which count getTotalCounter runs. Values 0 to 96 each appear once; the members after
    ''' STOCK_DETAILSSTORE reuse earlier values, so they add no new Case.
    ''' </summary>
    Enum Spread
        ''' <summary>
        ''' LIST_ members up to LIST_TRAYREPAIRREQUISITION count rows of one table. Some are
        ''' filtered by, or exclude rows already linked to, the record whose id is in ID(0).
        ''' </summary>
        LIST_CUSTOMER = 0
        LIST_VENDOR = 1
        LIST_FORWARDAGENT = 2
        LIST_SITE = 3
        LIST_STORE = 4
        LIST_PN = 5
        LIST_PNKIT = 6
        LIST_CONTACT = 7
        LIST_CERTIFICATION = 8
        LIST_DESCRIPTION = 9
        LIST_QUOTATION = 10
        LIST_RFQ = 11
        LIST_REQUISITION = 12
        LIST_REQUISITIONEXPEDITION = 13
        LIST_REQUISITIONFACTURE = 14
        LIST_PO = 15
        LIST_POATTENTE = 16
        LIST_POFACTURE = 17
        LIST_PORECEPTION = 18
        LIST_FORWARDAGENT_THIRD = 19
        LIST_CONTACT_THIRD = 20
        LIST_STORE_SITE = 21
        LIST_INVOICING_THIRD = 22
        LIST_DELIVERY_THIRD = 23
        LIST_PN_ALTERNATE = 24
        LIST_ALTERNATE_PNAndObsoletes = 25
        LIST_PN_KIT = 26
        LIST_ADDRESS_THIRD = 27
        LIST_UOM_PN = 28
        LIST_STORE_PN = 29
        LIST_EMPTYLOCATION = 30
        LIST_DISTRIBUTORFOR = 31
        LIST_REPRESENTEDBY = 32
        LIST_RECEIPT = 33
        LIST_DELIVERY = 34
        LIST_STORERECE = 35
        LIST_ALTERNATE_PN = 36
        LIST_REPAIRQUOTATION = 37
        LIST_REPAIRREQUISITION = 38
        LIST_IMPORTLICENCE = 39
        LIST_VENDORINVOICE = 40
        LIST_CUSTOMERINVOICE = 41
        LIST_COMMENTS = 42
        LIST_TRAYQUOTATION = 43
        LIST_TRAYREQUISITION = 44
        LIST_TRAYRFQ = 45
        LIST_TRAYCUSTOMERINVOICE = 46
        LIST_TRAYVENDORINVOICE = 47
        LIST_TRAYExchange = 48
        LIST_TRAYREPAIRREQUISITION = 49
        ''' <summary>
        ''' Except CREDIT_NOTE_FOURNISSEUR and PN_POTENTIAL, members from here to REQINFOS_VENDOR
        ''' count rows tied to the record whose id the caller puts in ID(0), for example the
        ''' contacts or addresses of one third party.
        ''' </summary>
        CUSTOMER_INVOICING_ADDRESS = 50
        CUSTOMER_DELIVERY_ADDRESS = 51
        CUSTOMER_CONTACT = 52
        CUSTOMER_FORWARDAGENT = 53
        CUSTOMER_QUOTATION = 54
        CUSTOMER_REQUISITION = 55
        CUSTOMER_REPAIRQUOTATION = 56
        CUSTOMER_REPAIRREQUISITION = 57
        CUSTOMER_INVOICE = 58
        VENDOR_SITE_ADDRESS = 59
        VENDOR_CONTACT = 60
        VENDOR_FORWARDAGENT = 61
        VENDOR_CERTIFICATION = 62
        VENDOR_PRICELIST = 63
        VENDOR_REPAIRPRICELIST = 64
        VENDOR_DISTRIBUTORFOR = 65
        VENDOR_REPRESENTEDBY = 66
        VENDOR_RFQ = 67
        VENDOR_PO = 68
        VENDOR_RFRQ = 69
        VENDOR_REPAIRPO = 70
        VENDOR_INVOICE = 71
        CREDIT_NOTE_CLIENT = 72
        CREDIT_NOTE_FOURNISSEUR = 73
        FORWARDAGENT_CONTACT = 74
        FORWARDAGENT_SITE = 75
        STORE_CONTACT = 76
        SITE_INVOICING_ADDRESS = 77
        SITE_DELIVERY_ADDRESS = 78
        SITE_CONTACT = 79
        SITE_STORE = 80
        SITE_IMPORTLICENCE = 81
        PN_ALTERNATE = 82
        PN_KIT = 83
        PN_POTENTIAL = 84
        PN_QUOTATION = 85
        PN_REQUISITION = 86
        PN_RFQ = 87
        PN_PO = 88
        PN_VENDORS = 89
        REQINFOS_VENDOR = 90

        ''' <summary>
        ''' STOCK_ members count parts or stock entry lines; the site and store DETAILS cases also
        ''' read ID(1).
        ''' </summary>
        STOCK_INFOSSTOCK = 91
        STOCK_INFOSSITE = 92
        STOCK_INFOSSTORE = 93
        STOCK_DETAILSSTOCK = 94
        STOCK_DETAILSSITE = 95
        STOCK_DETAILSSTORE = 96
        ' Names used by the client's lists, on the values above that count the same rows.
        CustomerQuotation = CUSTOMER_QUOTATION
        CustomerRequisition = CUSTOMER_REQUISITION
        CustomerInvoice = CUSTOMER_INVOICE
        FPS_CONTACT_STORE = STORE_CONTACT
        LIST_ADDRESSDELIVERYTIERS = LIST_DELIVERY_THIRD
        LIST_ADDRESSLEGALTIERS = LIST_INVOICING_THIRD
        LIST_ADDRESSSITESTIERS = LIST_ADDRESS_THIRD
        LIST_BC = LIST_PO
        LIST_PORECE = LIST_PORECEPTION
        LIST_CERTIFCODETIERS = LIST_CERTIFICATION
        LIST_COMMENT = LIST_COMMENTS
        LIST_DEPOTPN = LIST_STORE_PN
        LIST_FORWARDAGENTTIERS = LIST_FORWARDAGENT_THIRD
        LIST_IMPORTLICENCETIERS = LIST_IMPORTLICENCE
        LIST_LOCATIONEMPTY = LIST_EMPTYLOCATION
        LIST_OUTLETCONTACT = LIST_CONTACT_THIRD
        LIST_PNINTERCHANGE = LIST_PN_ALTERNATE
        LIST_PNINTERCHANGEINVERSE = LIST_ALTERNATE_PN
        LIST_PNINTERCHANGEINVERSE_WITH_OBSOLETES = LIST_ALTERNATE_PNAndObsoletes
        LIST_PNKITPOSSIBLE = LIST_PN_KIT
        LIST_PORFQ = LIST_POATTENTE
        LIST_PORFSUPPINVOICETIERS = LIST_POFACTURE
        LIST_REQSINVOICEDTIERS = LIST_REQUISITIONFACTURE
        LIST_REAL_CUSTOMERINVOICE = LIST_CUSTOMERINVOICE
        LIST_REAL_VENDORINVOICE = LIST_VENDORINVOICE
        LIST_REPAIROUTESIDE = LIST_REPAIRQUOTATION
        LIST_REPAIRINROUTESIDE = LIST_REPAIRREQUISITION
        LIST_REQ = LIST_REQUISITION
        LIST_REQEXPE = LIST_REQUISITIONEXPEDITION
        LIST_STORENOTASSIGNED = LIST_STORE_SITE
        LIST_STORERECEPTIONPN = LIST_STORERECE
        LIST_TRAYSQUOTATIONSSITE = LIST_TRAYQUOTATION
        LIST_TRAYSREQUISITIONSSITE = LIST_TRAYREQUISITION
        LIST_TRAYRFQSITE = LIST_TRAYRFQ
        LIST_TRAYCUSTOMERINVOICESITE = LIST_TRAYCUSTOMERINVOICE
        LIST_TRAYVENDORINVOICESITE = LIST_TRAYVENDORINVOICE
        LIST_TRAYFLATSITE = LIST_TRAYExchange
        LIST_TRAYREPAIRREQUISITIONSITE = LIST_TRAYREPAIRREQUISITION
        LIST_UOMPN = LIST_UOM_PN
    End Enum

    ''' <summary>
    ''' Returns the row count for the chosen Spread. Cases scoped to a record read ID(0);
    ''' STOCK_DETAILSSITE and STOCK_DETAILSSTORE also read ID(1); whole-table counts never touch the
    ''' array. repairOnly and rotableOnly are read only by the LIST_PN case.
    ''' </summary>
    Function getTotalCounter(ByVal Spread As Spread, ByVal ID() As Integer, Optional ByVal repairOnly As Boolean = False, _
                             Optional ByVal rotableOnly As Boolean = False) As Integer

        ' The open happens before the Try, so the Finally that closes the base runs only once
        ' openBase has returned normally.
        dbAccess.openBase()
        ' Starting at 0 means a Spread value with no matching Case, which among the distinct
        ' values is only PN_POTENTIAL, returns 0 without running a query.
        Dim RESULT As Integer = 0
        ' condition is assigned only in the LIST_PN case; requete is rebuilt by each Case that
        ' uses it.
        Dim requete, condition As String

        ' Nothing here catches exceptions, so an error from a query reaches the caller after
        ' Finally has closed the base.
        Try
        ' Alias members share values with the members they name, so an alias lands in the same
        ' Case. For example, LIST_BC equals LIST_PO (15) and runs the CMDFOUR count.
        Select Case Spread

            Case Spread.LIST_CUSTOMER

                ' The INNER JOIN restricts TIERS to rows that have an INFOSCLIENT row. The next
                ' four cases follow the same pattern with INFOSFOUR, INFOSTRANS, INFOSSITE and
                ' DEPOT.
                requete = "SELECT COUNT(TIERS.IDTIERS) FROM TIERS INNER JOIN INFOSCLIENT ON INFOSCLIENT.IDTIERS = TIERS.IDTIERS"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_VENDOR

                requete = "SELECT COUNT(TIERS.IDTIERS) FROM TIERS INNER JOIN INFOSFOUR ON INFOSFOUR.IDTIERS = TIERS.IDTIERS"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_FORWARDAGENT

                requete = "SELECT COUNT(TIERS.IDTIERS) FROM TIERS INNER JOIN INFOSTRANS ON INFOSTRANS.IDTIERS = TIERS.IDTIERS"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_SITE

                requete = "SELECT COUNT(TIERS.IDTIERS) FROM TIERS INNER JOIN INFOSSITE ON INFOSSITE.IDTIERS = TIERS.IDTIERS"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_STORE

                requete = "SELECT COUNT(TIERS.IDTIERS) FROM TIERS INNER JOIN DEPOT ON DEPOT.IDTIERS = TIERS.IDTIERS"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_PN

                ' The trailing space lets condition be appended directly as a WHERE clause.
                requete = "SELECT COUNT(IDREF) FROM REF "
                
                ' When both flags are True, the second assignment replaces the first, so only
                ' rotable = 1 applies. When neither is set, condition stays Nothing, String
                ' concatenation adds nothing, and every REF row is counted.
                If repairOnly Then condition = "where reparable = 1"
                If rotableOnly Then condition = "where rotable = 1"
                requete += condition

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_PNKIT

                Dim requeteKIT As String

                ' Counts parts whose kit column is positive; no id is read.
                requeteKIT = "SELECT COUNT(IDREF) FROM REF where kit > 0"
                RESULT = dbAccess.executeRequeteSelectUnique(requeteKIT, -1)

            Case Spread.LIST_CONTACT

                requete = "SELECT COUNT(IDCONTACT) FROM CONTACT"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)


            Case Spread.LIST_CERTIFICATION

                ' Counts certification codes not yet held by the vendor whose TIERS id is ID(0),
                ' reached through FOURCERTIF and that vendor's INFOSFOUR row. VENDOR_CERTIFICATION
                ' counts the held side for the same id.
                requete = "SELECT COUNT(IDCERTIFFOURCODE) FROM CERTIFFOURCODE WHERE CERTIFFOURCODE.IDCERTIFFOURCODE NOT IN " + _
                          "(SELECT CERTIFFOURCODE.IDCERTIFFOURCODE FROM CERTIFFOURCODE INNER JOIN FOURCERTIF ON FOURCERTIF.IDCERTIFFOURCODE = CERTIFFOURCODE.IDCERTIFFOURCODE INNER JOIN INFOSFOUR ON INFOSFOUR.IDINFOSFOUR = FOURCERTIF.IDINFOSFOUR WHERE INFOSFOUR.IDTIERS = " + CStr(ID(0)) + ")"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_DESCRIPTION

                requete = "SELECT COUNT(IDDESCRIPTION) FROM DESCRIPTION"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)


            Case Spread.LIST_QUOTATION

                ' Only DEVISCLIENT rows whose TYPECMD label is 'ACH' are counted.
                ' LIST_REPAIRQUOTATION runs the same query with 'REP', and the two requisition
                ' list cases do the same over CMDCLIENT.
                requete = "SELECT COUNT(IDDEVISCLIENT) FROM DEVISCLIENT INNER JOIN TYPECMD ON DEVISCLIENT.IDTYPE = TYPECMD.IDTYPECMD WHERE TYPECMD.LIBELLE = 'ACH'"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_RFQ

                ' Unlike the DEVISCLIENT counts, this one has no TYPECMD join, so every DEVISFOUR
                ' row counts whatever its IDTYPE.
                requete = "SELECT COUNT(IDDEVISFOUR) FROM DEVISFOUR"

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)


            Case Spread.LIST_REQUISITION

                requete = "SELECT COUNT(IDCMDCLIENT) FROM CMDCLIENT INNER JOIN TYPECMD ON CMDCLIENT.IDTYPE = TYPECMD.IDTYPECMD WHERE TYPECMD.LIBELLE = 'ACH'"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_REQUISITIONEXPEDITION

                ' The status ids are literal integers passed through CStr. & and + both
                ' concatenate here because every operand is a String, giving "... IN (12, 13, 14,
                ' 15)".
                requete = "SELECT COUNT(IDCMDCLIENT) FROM CMDCLIENT WHERE CMDCLIENT.IDSTATUT IN (" & _
                    CStr(12) & ", " & _
                    CStr(13) & ", " & _
                    CStr(14) + ", " + _
                    CStr(15) + ")"

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_REQUISITIONFACTURE

                ' ID(0) is compared with CMDCLIENT.IDCLIENT, so the caller passes a customer id;
                ' no TYPECMD filter applies.
                requete = "SELECT COUNT(IDCMDCLIENT) FROM CMDCLIENT WHERE CMDCLIENT.IDCLIENT = " + CStr(ID(0))

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_PO

                requete = "SELECT COUNT(IDCMDFOUR) FROM CMDFOUR"

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_POATTENTE

                ' ID(0) here is a DEVISFOUR id: the subquery finds that row's IDFOUR, and the
                ' count is of that IDFOUR's CMDFOUR rows with IDSTATUT 30. If the id matches no
                ' DEVISFOUR row, the subquery yields NULL, the equality is never true, and the
                ' result is 0.
                requete = "SELECT COUNT(IDCMDFOUR) FROM CMDFOUR WHERE CMDFOUR.IDFOUR = (SELECT IDFOUR FROM DEVISFOUR WHERE IDDEVISFOUR = " + CStr(ID(0)) + ") AND CMDFOUR.IDSTATUT = " + CStr(30)
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_PORECEPTION

                ' Builds "... IN (33, 34)" from two literal status values.
                requete = "SELECT COUNT(IDCMDFOUR) FROM CMDFOUR WHERE CMDFOUR.IDSTATUT IN (" & _
                    CStr(33) & ", " & CStr(34) & ")"

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)


            Case Spread.LIST_POFACTURE

                ' Counts every CMDFOUR row for IDFOUR = ID(0), with no status or type filter.
                requete = "SELECT COUNT(IDCMDFOUR) FROM CMDFOUR WHERE CMDFOUR.IDFOUR = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_FORWARDAGENT_THIRD

                ' Counts forward agents (TIERS joined to INFOSTRANS) that ID(0) is not yet linked
                ' to by a RELATIONTIERS row of TYPE 'T'. CUSTOMER_FORWARDAGENT and
                ' VENDOR_FORWARDAGENT count the linked side for the same id.
                requete = "SELECT COUNT(TIERS.IDTIERS) FROM TIERS INNER JOIN INFOSTRANS ON INFOSTRANS.IDTIERS = TIERS.IDTIERS WHERE TIERS.IDTIERS NOT IN (SELECT RELATIONTIERS.IDTIERS2 FROM TIERS INNER JOIN RELATIONTIERS ON RELATIONTIERS.IDTIERS1 = TIERS.IDTIERS WHERE RELATIONTIERS.TYPE = 'T' AND RELATIONTIERS.IDTIERS1 = " + CStr(ID(0)) + ")"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_CONTACT_THIRD

                ' CUSTOMER_CONTACT, VENDOR_CONTACT, FORWARDAGENT_CONTACT, SITE_CONTACT and
                ' STORE_CONTACT run this same query: contacts whose IDTIERS is ID(0).
                requete = "SELECT COUNT(CONTACT.IDCONTACT) FROM CONTACT WHERE CONTACT.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_STORE_SITE

                ' Reads no id. It counts stores that are not IDTIERS2 of any 'D' relation,
                ' whichever IDTIERS1 that relation has; SITE_STORE counts the 'D' links from one
                ' site.
                requete = "SELECT COUNT(TIERS.IDTIERS) FROM DEPOT INNER JOIN TIERS ON DEPOT.IDTIERS = TIERS.IDTIERS WHERE TIERS.IDTIERS NOT IN (SELECT RELATIONTIERS.IDTIERS2 FROM RELATIONTIERS WHERE RELATIONTIERS.TYPE='D')"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_INVOICING_THIRD

                ' Address counts are chosen by TYPECOORD label. For a third party with one 'F',
                ' one 'L' and one 'P' address: this case ('F' or 'P') gives 2, LIST_DELIVERY_THIRD
                ' ('L' or 'P') gives 2, CUSTOMER_INVOICING_ADDRESS ('F' only) gives 1,
                ' VENDOR_SITE_ADDRESS (not 'P') gives 2, and LIST_ADDRESS_THIRD, with no type
                ' join, gives 3.
                requete = "SELECT COUNT(COORD.IDCOORD) FROM COORD INNER JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD WHERE (TYPECOORD.LIBELLE = 'F' OR TYPECOORD.LIBELLE = 'P') AND COORD.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_DELIVERY_THIRD

                requete = "SELECT COUNT(COORD.IDCOORD) FROM COORD INNER JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD WHERE (TYPECOORD.LIBELLE = 'L' OR TYPECOORD.LIBELLE = 'P') AND COORD.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_PN_ALTERNATE

                ' Counts parts that are not already IDREF2 of an INTERCHANGE row from part ID(0),
                ' excluding that part itself. The LEFT JOIN keeps parts with no description in the
                ' count.
                requete = "SELECT COUNT(REF.IDREF) FROM REF LEFT JOIN DESCRIPTION ON DESCRIPTION.IDDESCRIPTION = REF.IDDESCRIPTION WHERE REF.IDREF NOT IN (SELECT INTERCHANGE.IDREF2 FROM INTERCHANGE WHERE INTERCHANGE.IDREF1 = " + CStr(ID(0)) + ") AND IDREF <> " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_PN_KIT

                ' Same shape for kits: counts parts not yet listed as KIT.IDREF under kit ID(0),
                ' excluding the kit part itself.
                requete = "SELECT COUNT(REF.IDREF) FROM REF LEFT JOIN DESCRIPTION ON DESCRIPTION.IDDESCRIPTION = REF.IDDESCRIPTION WHERE REF.IDREF NOT IN (SELECT KIT.IDREF FROM KIT WHERE KIT.IDKIT = " + CStr(ID(0)) + ") AND IDREF <> " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_ADDRESS_THIRD

                requete = "SELECT COUNT(COORD.IDCOORD) FROM COORD WHERE COORD.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_UOM_PN

                ' Counts units not yet tied to part ID(0) in UOMPN, leaving out the part's base
                ' unit. If the part has no REF row or a NULL IDUOMBASE, the <> test against NULL
                ' is never true and the count is 0.
                requete = "SELECT COUNT(UOM.IDUOM) FROM UOM WHERE UOM.IDUOM NOT IN (SELECT UOMPN.IDUOM FROM UOMPN WHERE UOMPN.IDREF = " & _
                    CStr(ID(0)) & ") AND UOM.IDUOM <> (SELECT IDUOMBASE FROM REF WHERE REF.IDREF = " & CStr(ID(0)) & ")"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_STORE_PN

                ' STOCK.IDDEPOT is compared with TIERS.IDTIERS, so a depot is identified by its
                ' third-party id. The count is of stores with no STOCK row for part ID(0);
                ' LIST_STORERECE counts the STOCK rows for the same part.
                requete = "SELECT COUNT(TIERS.IDTIERS) FROM TIERS INNER JOIN DEPOT ON TIERS.IDTIERS = DEPOT.IDTIERS WHERE TIERS.IDTIERS NOT IN (SELECT STOCK.IDDEPOT FROM STOCK WHERE STOCK.IDREF = " + CStr(ID(0)) + ")"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_EMPTYLOCATION

                ' Counts every LOCALISATION row, with no id or other filter.
                requete = "SELECT COUNT(LOCALISATION.IDLOCALISATION) FROM LOCALISATION"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_DISTRIBUTORFOR

                ' Counts third parties typed 'F' in TIERSTYPETIERS, other than ID(0), that are not
                ' already IDTIERS2 of an 'FD' relation from ID(0). LIST_REPRESENTEDBY is identical
                ' with 'FP'. VENDOR_DISTRIBUTORFOR and VENDOR_REPRESENTEDBY count the linked side.
                requete = "SELECT COUNT(TIERS.IDTIERS) FROM TIERS INNER JOIN TIERSTYPETIERS ON TIERS.IDTIERS = TIERSTYPETIERS.IDTIERS INNER JOIN TYPETIERS ON TIERSTYPETIERS.IDTYPETIERS = TYPETIERS.IDTYPETIERS WHERE TYPETIERS.LIBELLE = 'F' AND TIERS.IDTIERS <> " + CStr(ID(0)) + " AND TIERS.IDTIERS NOT IN (SELECT RELATIONTIERS.IDTIERS2 FROM RELATIONTIERS WHERE RELATIONTIERS.IDTIERS1 = " + CStr(ID(0)) + " AND RELATIONTIERS.TYPE = 'FD')"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_REPRESENTEDBY

                requete = "SELECT COUNT(TIERS.IDTIERS) FROM TIERS INNER JOIN TIERSTYPETIERS ON TIERS.IDTIERS = TIERSTYPETIERS.IDTIERS INNER JOIN TYPETIERS ON TIERSTYPETIERS.IDTYPETIERS = TYPETIERS.IDTYPETIERS WHERE TYPETIERS.LIBELLE = 'F' AND TIERS.IDTIERS <> " + CStr(ID(0)) + " AND TIERS.IDTIERS NOT IN (SELECT RELATIONTIERS.IDTIERS2 FROM RELATIONTIERS WHERE RELATIONTIERS.IDTIERS1 = " + CStr(ID(0)) + " AND RELATIONTIERS.TYPE = 'FP')"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)


            Case Spread.LIST_RECEIPT

                ' This case and LIST_DELIVERY count whole tables and read no id.
                requete = "SELECT COUNT(RECE.IDRECE) FROM RECE"

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_DELIVERY

                requete = "SELECT COUNT(EXP.IDEXP) FROM EXP"

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_STORERECE

                ' COUNT of STOCK.IDDEPOT is not DISTINCT, so it counts STOCK rows for the part,
                ' including repeats of one depot.
                requete = "SELECT COUNT(STOCK.IDDEPOT) FROM STOCK WHERE STOCK.IDREF = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_ALTERNATE_PN

                ' Same query as PN_ALTERNATE: INTERCHANGE rows whose IDREF1 is part ID(0). Links
                ' recorded only with the part as IDREF2 are not counted.
                requete = "SELECT COUNT(INTERCHANGE.IDREF2) FROM INTERCHANGE WHERE INTERCHANGE.IDREF1 = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_REPAIRQUOTATION

                requete = "SELECT COUNT(IDDEVISCLIENT) FROM DEVISCLIENT INNER JOIN TYPECMD ON DEVISCLIENT.IDTYPE = TYPECMD.IDTYPECMD WHERE TYPECMD.LIBELLE = 'REP'"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_REPAIRREQUISITION

                requete = "SELECT COUNT(IDCMDCLIENT) FROM CMDCLIENT INNER JOIN TYPECMD ON CMDCLIENT.IDTYPE = TYPECMD.IDTYPECMD WHERE TYPECMD.LIBELLE = 'REP'"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_IMPORTLICENCE

                ' Counts import licences not yet attached through LICENCESITE to the INFOSSITE row
                ' of site ID(0). SITE_IMPORTLICENCE counts the attached ones.
                requete = "SELECT COUNT(LICENCEIMPORT.IDLICENCEIMPORT) FROM LICENCEIMPORT WHERE LICENCEIMPORT.IDLICENCEIMPORT NOT IN " + _
                          "(SELECT IDLICENCEIMPORT FROM LICENCESITE INNER JOIN INFOSSITE ON LICENCESITE.IDINFOSSITE = INFOSSITE.IDINFOSSITE WHERE" + _
                          " INFOSSITE.IDTIERS = " + CStr(ID(0)) + ")"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_VENDORINVOICE

                ' The two invoice lists filter FACTURE only by its idtypefacture value.
                ' CUSTOMER_INVOICE and VENDOR_INVOICE reuse values 1 and 2, with an extra IDTIERS
                ' filter.
                requete = "SELECT COUNT(IDFACTURE) FROM FACTURE WHERE FACTURE.idtypefacture = 2"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_CUSTOMERINVOICE

                requete = "SELECT COUNT(IDFACTURE) FROM FACTURE WHERE FACTURE.idtypefacture = 1"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_COMMENTS

                requete = "SELECT COUNT(IDCOMMENTAIRE) FROM COMMENTAIRE"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_TRAYQUOTATION

                ' Tray counts are per site: BANETTE rows with IDSITE = ID(0) whose SOUSTYPEDOC
                ' label names the document kind. The six tray cases differ only in that label.
                requete = "SELECT COUNT(IDBANETTE) FROM BANETTE INNER JOIN SOUSTYPEDOC ON BANETTE.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC WHERE IDSITE = " + CStr(ID(0)) + " AND SOUSTYPEDOC.LIBELLE = 'BD_Quotation'"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_TRAYREQUISITION

                requete = "SELECT COUNT(IDBANETTE) FROM BANETTE INNER JOIN SOUSTYPEDOC ON BANETTE.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC WHERE IDSITE = " + CStr(ID(0)) + " AND SOUSTYPEDOC.LIBELLE = 'BD_Requisition'"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_TRAYRFQ

                requete = "SELECT COUNT(IDBANETTE) FROM BANETTE INNER JOIN SOUSTYPEDOC ON BANETTE.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC WHERE IDSITE = " + CStr(ID(0)) + " AND SOUSTYPEDOC.LIBELLE = 'BD_RFQ'"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_TRAYCUSTOMERINVOICE

                requete = "SELECT COUNT(IDBANETTE) FROM BANETTE INNER JOIN SOUSTYPEDOC ON BANETTE.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC WHERE IDSITE = " + CStr(ID(0)) + " AND SOUSTYPEDOC.LIBELLE = 'BD_CustomerInvoice'"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_TRAYVENDORINVOICE

                requete = "SELECT COUNT(IDBANETTE) FROM BANETTE INNER JOIN SOUSTYPEDOC ON BANETTE.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC WHERE IDSITE = " + CStr(ID(0)) + " AND SOUSTYPEDOC.LIBELLE = 'BD_VendorInvoice'"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_TRAYExchange

                requete = "select count(idbanette) from banette inner join soustypedoc on banette.idsoustypedoc = soustypedoc.idsoustypedoc where idsite = " + CStr(ID(0)) + _
                    " and soustypedoc.libelle = 'BD_ExchangeFLAT'"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.LIST_TRAYREPAIRREQUISITION

                requete = "select count(idbanette) from banette inner join soustypedoc on banette.idsoustypedoc = soustypedoc.idsoustypedoc where idsite = " + CStr(ID(0)) + _
                      " and soustypedoc.libelle = 'BD_RepairRequisition'"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.CUSTOMER_INVOICING_ADDRESS

                requete = "SELECT COUNT(COORD.IDCOORD) FROM COORD INNER JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD WHERE TYPECOORD.LIBELLE = 'F' AND COORD.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.CUSTOMER_DELIVERY_ADDRESS

                requete = "SELECT COUNT(COORD.IDCOORD) FROM COORD INNER JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD WHERE TYPECOORD.LIBELLE = 'L' AND COORD.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)


            Case Spread.CUSTOMER_CONTACT

                requete = "SELECT COUNT(CONTACT.IDCONTACT) FROM CONTACT WHERE CONTACT.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.CUSTOMER_FORWARDAGENT

                ' Counts 'T' relations from ID(0), whatever the linked third party is.
                ' LIST_FORWARDAGENT_THIRD counts the forward agents outside this set.
                requete = "SELECT COUNT(RELATIONTIERS.IDTIERS2) FROM RELATIONTIERS WHERE RELATIONTIERS.TYPE = 'T' AND RELATIONTIERS.IDTIERS1 = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)


            Case Spread.CUSTOMER_QUOTATION

                ' Applies the same 'ACH' filter as LIST_QUOTATION, narrowed to IDCLIENT = ID(0).
                ' The 'REP' cases that follow are the repair counterparts.
                requete = "SELECT COUNT(DEVISCLIENT.IDDEVISCLIENT) FROM DEVISCLIENT INNER JOIN TYPECMD ON DEVISCLIENT.IDTYPE = TYPECMD.IDTYPECMD WHERE TYPECMD.LIBELLE = 'ACH' AND IDCLIENT = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.CUSTOMER_REQUISITION

                requete = "SELECT COUNT(CMDCLIENT.IDCMDCLIENT) FROM CMDCLIENT  INNER JOIN TYPECMD ON CMDCLIENT.IDTYPE = TYPECMD.IDTYPECMD " + _
                          "WHERE TYPECMD.LIBELLE = 'ACH' AND IDCLIENT = " + CStr(ID(0))

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.CUSTOMER_REPAIRQUOTATION

                requete = "SELECT COUNT(DEVISCLIENT.IDDEVISCLIENT) FROM DEVISCLIENT INNER JOIN TYPECMD ON DEVISCLIENT.IDTYPE = TYPECMD.IDTYPECMD WHERE TYPECMD.LIBELLE = 'REP' AND IDCLIENT = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)


            Case Spread.CUSTOMER_REPAIRREQUISITION

                requete = "SELECT COUNT(CMDCLIENT.IDCMDCLIENT) FROM CMDCLIENT  INNER JOIN TYPECMD ON CMDCLIENT.IDTYPE = TYPECMD.IDTYPECMD " + _
                          "WHERE TYPECMD.LIBELLE = 'REP' AND IDCLIENT = " + CStr(ID(0))

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.CUSTOMER_INVOICE

                ' Uses the same FACTURE type value as LIST_CUSTOMERINVOICE, narrowed to IDTIERS =
                ' ID(0).
                requete = "SELECT COUNT(FACTURE.IDFACTURE) FROM FACTURE WHERE FACTURE.idTYPEfacture = 1 AND FACTURE.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.VENDOR_SITE_ADDRESS

                ' Counts every address label except 'P'. An address whose IDTYPE has no TYPECOORD
                ' row is dropped by the INNER JOIN.
                requete = "SELECT COUNT(COORD.IDCOORD) FROM COORD INNER JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD WHERE TYPECOORD.LIBELLE <> 'P' AND COORD.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.VENDOR_CONTACT

                requete = "SELECT COUNT(CONTACT.IDCONTACT) FROM CONTACT WHERE CONTACT.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)


            Case Spread.VENDOR_FORWARDAGENT

                requete = "SELECT COUNT(RELATIONTIERS.IDTIERS2) FROM RELATIONTIERS WHERE RELATIONTIERS.TYPE = 'T' AND RELATIONTIERS.IDTIERS1 = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.VENDOR_CERTIFICATION

                ' Counts FOURCERTIF rows reached through the INFOSFOUR row of TIERS id ID(0).
                requete = "SELECT COUNT(IDCERTIFFOURCODE) FROM FOURCERTIF " + _
                          "INNER JOIN INFOSFOUR ON INFOSFOUR.IDINFOSFOUR = FOURCERTIF.IDINFOSFOUR " + _
                          "WHERE INFOSFOUR.IDTIERS = " + CStr(ID(0))

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.VENDOR_PRICELIST

                ' Counts price lines across all catalogues owned by ID(0). VENDOR_REPAIRPRICELIST
                ' does the same over the repair catalogue tables.
                requete = "SELECT COUNT(IDPRIXCAT) FROM PRIXCAT " + _
                                "INNER JOIN CATALOGUE ON CATALOGUE.IDCAT = PRIXCAT.IDCAT " + _
                                "WHERE CATALOGUE.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.VENDOR_REPAIRPRICELIST

                requete = "SELECT COUNT(IDPRIXCAT) FROM PRIXCATREPARATION " + _
                          "INNER JOIN CATALOGUEREPARATION ON CATALOGUEREPARATION.IDCAT = PRIXCATREPARATION.IDCAT " + _
                          "WHERE CATALOGUEREPARATION.IDTIERS = " + CStr(ID(0))

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.VENDOR_DISTRIBUTORFOR

                requete = "SELECT COUNT(RELATIONTIERS.IDTIERS2) FROM RELATIONTIERS WHERE RELATIONTIERS.TYPE = 'FD' AND RELATIONTIERS.IDTIERS1 = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.VENDOR_REPRESENTEDBY

                requete = "SELECT COUNT(RELATIONTIERS.IDTIERS2) FROM RELATIONTIERS WHERE RELATIONTIERS.TYPE = 'FP' AND RELATIONTIERS.IDTIERS1 = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.VENDOR_RFQ

                ' The vendor RFQ and PO counts split by TYPECMD label, all on IDFOUR = ID(0).
                ' 'ACH' is used for VENDOR_RFQ and VENDOR_PO, and 'REP' for VENDOR_RFRQ and
                ' VENDOR_REPAIRPO.
                requete = "SELECT COUNT(DEVISFOUR.IDDEVISFOUR) FROM DEVISFOUR INNER JOIN TYPECMD ON DEVISFOUR.IDTYPE = TYPECMD.IDTYPECMD WHERE TYPECMD.LIBELLE = 'ACH' AND IDFOUR = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.VENDOR_PO

                requete = "SELECT COUNT(CMDFOUR.IDCMDFOUR) FROM CMDFOUR INNER JOIN TYPECMD ON CMDFOUR.IDTYPE = TYPECMD.IDTYPECMD WHERE TYPECMD.LIBELLE = 'ACH' AND IDFOUR = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.VENDOR_RFRQ

                requete = "SELECT COUNT(DEVISFOUR.IDDEVISFOUR) FROM DEVISFOUR INNER JOIN TYPECMD ON DEVISFOUR.IDTYPE = TYPECMD.IDTYPECMD WHERE TYPECMD.LIBELLE = 'REP' AND IDFOUR = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.VENDOR_REPAIRPO

                requete = "SELECT COUNT(CMDFOUR.IDCMDFOUR) FROM CMDFOUR INNER JOIN TYPECMD ON CMDFOUR.IDTYPE = TYPECMD.IDTYPECMD WHERE TYPECMD.LIBELLE = 'REP' AND IDFOUR = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.VENDOR_INVOICE

                requete = "SELECT COUNT(FACTURE.IDFACTURE) FROM FACTURE WHERE FACTURE.idTYPEfacture = 2 AND FACTURE.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.CREDIT_NOTE_CLIENT

                ' This count is narrowed to IDTIERS = ID(0). CREDIT_NOTE_FOURNISSEUR below reads
                ' no id and counts every row with its type value.
                requete = "SELECT COUNT(FACTURE.IDFACTURE) FROM FACTURE WHERE FACTURE.idtypefacture = 3 AND FACTURE.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.CREDIT_NOTE_FOURNISSEUR

                requete = "SELECT COUNT(FACTURE.IDFACTURE) FROM FACTURE WHERE FACTURE.idtypefacture = 4"
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)


            Case Spread.FORWARDAGENT_CONTACT

                requete = "SELECT COUNT(CONTACT.IDCONTACT) FROM CONTACT WHERE CONTACT.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.FORWARDAGENT_SITE

                ' Counts forward-agent sites, which are COORD rows labelled 'C' for ID(0).
                requete = "SELECT COUNT(COORD.IDCOORD) FROM COORD INNER JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD WHERE TYPECOORD.LIBELLE = 'C' AND COORD.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.SITE_INVOICING_ADDRESS

                requete = "SELECT COUNT(COORD.IDCOORD) FROM COORD INNER JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD WHERE TYPECOORD.LIBELLE = 'F' AND COORD.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.SITE_DELIVERY_ADDRESS

                requete = "SELECT COUNT(COORD.IDCOORD) FROM COORD INNER JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD WHERE TYPECOORD.LIBELLE = 'L' AND COORD.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)


            Case Spread.SITE_CONTACT

                requete = "SELECT COUNT(CONTACT.IDCONTACT) FROM CONTACT WHERE CONTACT.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.SITE_STORE

                ' Counts 'D' relations from site ID(0); LIST_STORE_SITE counts the stores that
                ' appear in none.
                requete = "SELECT COUNT(RELATIONTIERS.IDTIERS2) FROM RELATIONTIERS WHERE RELATIONTIERS.TYPE = 'D' AND RELATIONTIERS.IDTIERS1 = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.SITE_IMPORTLICENCE

                requete = "SELECT COUNT(LICENCESITE.IDLICENCEIMPORT) FROM LICENCESITE INNER JOIN INFOSSITE ON LICENCESITE.IDINFOSSITE = INFOSSITE.IDINFOSSITE WHERE INFOSSITE.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.STORE_CONTACT

                requete = "SELECT COUNT(CONTACT.IDCONTACT) FROM CONTACT WHERE CONTACT.IDTIERS = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)


            Case Spread.PN_KIT

                ' Counts components of kit ID(0); LIST_PN_KIT counts the parts not yet in it.
                requete = "SELECT COUNT(KIT.IDREF) FROM KIT WHERE KIT.IDKIT = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.PN_ALTERNATE

                requete = "SELECT COUNT(INTERCHANGE.IDREF2) FROM INTERCHANGE WHERE INTERCHANGE.IDREF1 = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.PN_QUOTATION

                ' Counts quotation lines, not quotations: COUNT is not DISTINCT, so a quotation
                ' with two selected lines for part ID(0) adds 2. Only lines with SELECTION = 1
                ' under an 'ACH' header count, and PN_REQUISITION and PN_PO follow the same rule.
                requete = "SELECT COUNT(LGNDEVISCLIENT.IDDEVISCLIENT) FROM LGNDEVISCLIENT " + _
                            "INNER JOIN DEVISCLIENT ON LGNDEVISCLIENT.IDDEVISCLIENT = DEVISCLIENT.IDDEVISCLIENT " + _
                            "INNER JOIN TYPECMD ON DEVISCLIENT.IDTYPE = TYPECMD.IDTYPECMD " + _
                            "WHERE TYPECMD.LIBELLE = 'ACH' AND LGNDEVISCLIENT.IDREF = " + CStr(ID(0)) + " AND LGNDEVISCLIENT.SELECTION = 1"

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.PN_REQUISITION

                requete = "SELECT COUNT(LGNCMDCLIENT.IDCMDCLIENT) FROM LGNCMDCLIENT " + _
                            "INNER JOIN CMDCLIENT ON LGNCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT " + _
                            "INNER JOIN TYPECMD ON CMDCLIENT.IDTYPE = TYPECMD.IDTYPECMD " + _
                            "WHERE TYPECMD.LIBELLE = 'ACH' AND LGNCMDCLIENT.IDREF = " + CStr(ID(0)) + " AND LGNCMDCLIENT.SELECTION = 1"

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.PN_RFQ

                ' The LEFT JOIN to DEVISFOUR matches on both the principal and the line's IDFOUR,
                ' and COUNT skips NULLs. A selected line whose IDFOUR has no DEVISFOUR row under
                ' that principal therefore adds nothing.
                requete = "SELECT COUNT(DEVISFOUR.IDDEVISFOUR) FROM LGNDEVISFOUR INNER JOIN DEVISFOURPRINCIPAL ON LGNDEVISFOUR.IDDEVISFOUR = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL LEFT JOIN DEVISFOUR ON DEVISFOUR.IDDEVISFOURPRINCIPAL = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL AND LGNDEVISFOUR.IDFOUR = DEVISFOUR.IDFOUR WHERE LGNDEVISFOUR.IDREF = " + CStr(ID(0)) + " AND LGNDEVISFOUR.SELECTION = 1"

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)


            Case Spread.PN_PO

                requete = "SELECT COUNT(LGNCMDFOUR.IDCMDFOUR) FROM LGNCMDFOUR " + _
                            "INNER JOIN CMDFOUR ON LGNCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR " + _
                            "INNER JOIN TYPECMD ON CMDFOUR.IDTYPE = TYPECMD.IDTYPECMD " + _
                            "WHERE TYPECMD.LIBELLE = 'ACH' AND LGNCMDFOUR.IDREF = " + CStr(ID(0)) + " AND LGNCMDFOUR.SELECTION = 1"

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.PN_VENDORS

                ' Counts catalogue prices for part ID(0) across all catalogues; REQINFOS_VENDOR
                ' builds the same query.
                requete = "SELECT COUNT(PRIXCAT.IDPRIXCAT) FROM PRIXCAT INNER JOIN CATALOGUE ON PRIXCAT.IDCAT = CATALOGUE.IDCAT WHERE CATALOGUE.IDREF = " + CStr(ID(0))
                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.REQINFOS_VENDOR

                requete = "SELECT COUNT(IDPRIXCAT) FROM PRIXCAT " + _
                          "INNER JOIN CATALOGUE ON CATALOGUE.IDCAT = PRIXCAT.IDCAT " + _
                          "WHERE CATALOGUE.IDREF = " + CStr(ID(0))

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)


            Case Spread.STOCK_INFOSSTOCK

                ' DISTINCT makes a part with STOCK rows in three depots count once.
                requete = "SELECT COUNT(DISTINCT REF.IDREF) FROM REF INNER JOIN STOCK ON REF.IDREF = STOCK.IDREF"

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)


            Case Spread.STOCK_INFOSSITE

                ' Limits the count to depots tied to site ID(0): tiers typed 'D' that are IDTIERS2
                ' of any RELATIONTIERS row whose IDTIERS1 is the site.
                requete = "SELECT COUNT(DISTINCT REF.IDREF) FROM REF INNER JOIN STOCK ON REF.IDREF = STOCK.IDREF WHERE STOCK.IDDEPOT IN (SELECT TIERS.IDTIERS FROM TIERS INNER JOIN TIERSTYPETIERS ON TIERS.IDTIERS = TIERSTYPETIERS.IDTIERS INNER JOIN TYPETIERS ON TIERSTYPETIERS.IDTYPETIERS = TYPETIERS.IDTYPETIERS INNER JOIN RELATIONTIERS ON TIERS.IDTIERS = RELATIONTIERS.IDTIERS2 WHERE TYPETIERS.LIBELLE = 'D' AND RELATIONTIERS.IDTIERS1 = " + CStr(ID(0)) + ")"

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.STOCK_INFOSSTORE

                ' Same distinct-part count, limited to the single depot ID(0).
                requete = "SELECT COUNT(DISTINCT REF.IDREF) FROM REF INNER JOIN STOCK ON REF.IDREF = STOCK.IDREF WHERE STOCK.IDDEPOT = " + CStr(ID(0))

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.STOCK_DETAILSSTOCK

                ' Counts entry lines (LGNE) for part ID(0) that still hold quantity. The
                ' correlated subquery takes the line's QTE times its UOMPN factor and subtracts
                ' the sum of linked exits (LGNS through ES) divided by their factors. A missing
                ' factor is read as 1 and a missing exit as 0. With no factors: entry 10 with
                ' exits 3 and 7 gives 0 and is left out; entry 10 with one exit of 3 gives 7 and
                ' is counted.
                requete = "SELECT COUNT(LGNE.IDLGNE) FROM LGNE WHERE LGNE.IDREF = " + CStr(ID(0)) + " AND (SELECT LGNE2.QTE * ISNULL(UOMPNE.VALEUR, 1) - SUM(ISNULL(LGNS.QTE, 0) / ISNULL(UOMPNS.VALEUR, 1)) FROM LGNE AS LGNE2 LEFT JOIN ES ON LGNE2.IDLGNE = ES.IDLGNE LEFT JOIN LGNS ON ES.IDLGNS = LGNS.IDLGNS LEFT JOIN UOMPN AS UOMPNS ON LGNS.IDUOM = UOMPNS.IDUOM AND LGNS.IDREF = UOMPNS.IDREF LEFT JOIN UOMPN AS UOMPNE ON LGNE2.IDUOM = UOMPNE.IDUOM AND LGNE2.IDREF = UOMPNE.IDREF WHERE LGNE2.IDLGNE = LGNE.IDLGNE GROUP BY LGNE2.IDLGNE, LGNE2.QTE, UOMPNE.VALEUR, UOMPNS.VALEUR) <> 0"

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.STOCK_DETAILSSITE

                ' ID(0) is the part and ID(1) the site; the line's depot must be a 'D' tiers tied
                ' to the site as in STOCK_INFOSSITE. The remainder here divides QTE by its factor
                ' and multiplies each exit by its own, so with factors of 1 it gives the same
                ' results as the STOCK_DETAILSSTOCK example.
                requete = "SELECT COUNT(LGNE.IDLGNE) FROM LGNE WHERE LGNE.IDREF = " + CStr(ID(0)) + " AND LGNE.IDDEPOT IN (SELECT TIERS.IDTIERS FROM TIERS INNER JOIN TIERSTYPETIERS ON TIERS.IDTIERS = TIERSTYPETIERS.IDTIERS INNER JOIN TYPETIERS ON TIERSTYPETIERS.IDTYPETIERS = TYPETIERS.IDTYPETIERS INNER JOIN RELATIONTIERS ON TIERS.IDTIERS = RELATIONTIERS.IDTIERS2 WHERE TYPETIERS.LIBELLE = 'D' AND RELATIONTIERS.IDTIERS1 = " + CStr(ID(1)) + ") AND (SELECT LGNE2.QTE / ISNULL(UOMPNE.VALEUR, 1) - SUM(ISNULL(LGNS.QTE, 0) * ISNULL(UOMPNS.VALEUR, 1)) FROM LGNE AS LGNE2 LEFT JOIN ES ON LGNE2.IDLGNE = ES.IDLGNE LEFT JOIN LGNS ON ES.IDLGNS = LGNS.IDLGNS LEFT JOIN UOMPN AS UOMPNS ON LGNS.IDUOM = UOMPNS.IDUOM AND LGNS.IDREF = UOMPNS.IDREF LEFT JOIN UOMPN AS UOMPNE ON LGNE2.IDUOM = UOMPNE.IDUOM AND LGNE2.IDREF = UOMPNE.IDREF WHERE LGNE2.IDLGNE = LGNE.IDLGNE GROUP BY LGNE2.IDLGNE, LGNE2.QTE, UOMPNE.VALEUR, UOMPNS.VALEUR) <> 0"

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)

            Case Spread.STOCK_DETAILSSTORE

                ' ID(0) is the part and ID(1) the depot, compared directly with LGNE.IDDEPOT. The
                ' remainder test matches the site case.
                requete = "SELECT COUNT(LGNE.IDLGNE) FROM LGNE WHERE LGNE.IDREF = " + CStr(ID(0)) + " AND LGNE.IDDEPOT = " + CStr(ID(1)) + " AND (SELECT LGNE2.QTE / ISNULL(UOMPNE.VALEUR, 1) - SUM(ISNULL(LGNS.QTE, 0) * ISNULL(UOMPNS.VALEUR, 1)) FROM LGNE AS LGNE2 LEFT JOIN ES ON LGNE2.IDLGNE = ES.IDLGNE LEFT JOIN LGNS ON ES.IDLGNS = LGNS.IDLGNS LEFT JOIN UOMPN AS UOMPNS ON LGNS.IDUOM = UOMPNS.IDUOM AND LGNS.IDREF = UOMPNS.IDREF LEFT JOIN UOMPN AS UOMPNE ON LGNE2.IDUOM = UOMPNE.IDUOM AND LGNE2.IDREF = UOMPNE.IDREF WHERE LGNE2.IDLGNE = LGNE.IDLGNE GROUP BY LGNE2.IDLGNE, LGNE2.QTE, UOMPNE.VALEUR, UOMPNS.VALEUR) <> 0"

                RESULT = dbAccess.executeRequeteSelectUnique(requete, -1)


        End Select

        Finally
            ' Runs on both the normal path and when a query throws, so each openBase that returned
            ' is paired with one closeBase.
            dbAccess.closeBase()
        End Try

        ' Reached only when no exception escaped. RESULT holds the scalar from
        ' executeRequeteSelectUnique, or 0 when no Case matched.
        Return RESULT

    End Function

    ''' <summary>
    ''' Returns whatever ToString gives for this instance; unless ToString is overridden in this
    ''' class or its bases, that is the full name of the type.
    ''' </summary>
    Public Overrides Function GetServiceName() As String
        Return Me.ToString
    End Function

End Class
