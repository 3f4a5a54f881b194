' Holds one invoice line and moves it between these public fields and LGNFACTURE, with its fee,
' characteristic and price-history tables. The getListe functions concatenate an integer id into
' SQL and return a DataSet from dbAccess. Some read the lines already on an invoice. The others
' list order, receipt or shipment lines whose base-unit quantity is not yet fully covered by
' invoice lines of a given FACTURE.IDTYPEFACTURE. A caller fills the fields from such a row. Then
' save inserts the line under a fresh IDLigne and chains the fee, characteristic and price writes,
' while modify and del work on the existing IDLigne.
Imports System.Text

''' <summary>
''' The NonSerialized attribute further down covers dbAccess alone, so Tool and Converter stay in
''' the serialized field set along with the arrays and Certif.
''' </summary>
<System.Serializable()> _
Public Class CLigneInvoice

    ''' <summary>
    ''' Primary key of the row in LGNFACTURE. save replaces it with a new id before inserting, while
    ''' modify, del, getFrais, generateCaract, getCertifications and the fee and characteristic
    ''' writes all key on its current value.
    ''' </summary>
    Public IDLigne As Integer
    ''' <summary>
    ''' Written to LGNFACTURE.RANG, the column every invoice-line list sorts on.
    ''' </summary>
    Public Rang As Integer
    ''' <summary>
    ''' Part reference id, written as LGNFACTURE.IDREF and passed to CUOM.getListe and to the
    ''' quantity and price conversions in save and modify.
    ''' </summary>
    Public IDPN As Integer
    Public IDCond As Integer
    ''' <summary>
    ''' Unit of the line's quantity. save and modify convert Qte from this unit into the base
    ''' quantity, and save converts prices into it from IduomV.
    ''' </summary>
    Public IDUOM As Integer
    Public IDDevise As Integer
    ''' <summary>
    ''' Movement line the invoice line bills, stored as LGNFACTURE.IDLGN. The supplier lists join it
    ''' to LGNE.IDLGNE and the client lists to LGNS.IDLGNS, and UpdatePrixPiece stores it as
    ''' PRIXPN.IDLGNE.
    ''' </summary>
    Public IDLigneMouvement As Integer
    Public IDUOMBase As Integer
    Public IDCommande As Integer
    Public NumeroCommande As String
    Public PN As String
    Public Description As String
    Public Condition As String
    Public QteTotale As Decimal
    ''' <summary>
    ''' Compared with the base quantity in save, so it caps how much of the movement line this
    ''' invoice line can take.
    ''' </summary>
    Public QteRestante As Decimal

    ''' <summary>
    ''' Quantity in IDUOM. Zero skips the base conversion and the price-history step in both save
    ''' and modify.
    ''' </summary>
    Public Qte As Decimal
    Public PrixUnitaire As Decimal
    ''' <summary>
    ''' Unit the prices below are given in; save converts PrixUnitaire and PrixUnitaireRemise from
    ''' it to IDUOM before storing them.
    ''' </summary>
    Public IduomV As Integer
    ''' <summary>
    ''' Discounted unit price, and the value UpdatePrixPiece records in PRIXPN.PRIX.
    ''' </summary>
    Public PrixUnitaireRemise As Decimal
    Public NumeroMouvement As String


    'LGNE
    Public SN As String
    Public BN As String
    Public DateFab As String
    Public DateSortie As String
    Public DatePeremption As String
    Public Hazardous As String

    ' CMDFOUR
    Public SupplierCOC As String
    Public JobNumber As String
    Public Documentation As String
    Public MilitarySpec As String
    Public NatoSpec As String
    Public DropShipment As Boolean

    ''' <summary>
    ''' Units defined for IDPN, filled by getUOM and left as they were when the part has no unit
    ''' rows.
    ''' </summary>
    Public UOM() As CUOM
    ''' <summary>
    ''' Fees on the line. getFrais fills it, EnregistreFrais writes it to FRAISLGNFACTURE and
    ''' UpdatePrixPiece copies it to FRAISPRIXPN. When it is Nothing, both writes only clear the old
    ''' rows.
    ''' </summary>
    Public Frais() As CFrais
    ''' <summary>
    ''' Filled by getCertifications when the view returns a positive LGNE id.
    ''' </summary>
    Public Certif As CCert 'propriété ajoutée et à sauvegarder dans le DAL
    ''' <summary>
    ''' Characteristics with a non-empty Caract, built by generateCaract and written by
    ''' EnregistreCaract.
    ''' </summary>
    Public m_CaractPN() As CCaractPN
    ''' <summary>
    ''' Written into SQL through its default ToString inside double quotes, so its text follows the
    ''' current culture.
    ''' </summary>
    Public m_ExchangeRateDate As DateTime
    ''' <summary>
    ''' Stored as 1 or 0 through Convert.ToSingle in both save and modify.
    ''' </summary>
    Public m_SelectionCreditNote As Boolean
    ''' <summary>
    ''' Id of the invoice line this one credits, or 0. The invoice-line queries self-join on it to
    ''' read the origin quantity, and save skips characteristics when it is non-zero.
    ''' </summary>
    Public m_idlgnfactureorigine As Integer
    ''' <summary>
    ''' Written as LGNFACTURE.ITEM; getListeLigneFactureClient reads it back, while the rep_ and
    ''' exc_ client queries return a constant instead.
    ''' </summary>
    Public m_Item As Integer

    ''' <summary>
    ''' Excluded from serialization. setAccesBD replaces it with a caller's connection object, which
    ''' each helper that takes a connection then receives in the methods below.
    ''' </summary>
    <NonSerialized()> _
    Protected dbAccess As New AMS_DBTools.CDBAccess
    ''' <summary>
    ''' Tool needs setAccesBD before getFirstID and the conversions. The methods call it right
    ''' before use, except UpdatePrixPiece's insert branch, which relies on save having done so.
    ''' </summary>
    Protected Tool As New CTools
    Protected Converter As New CConvert

    ''' <summary>
    ''' Lists the lines of supplier invoice IDFacture, grouped on the invoice line and its receipt
    ''' line and ordered by RANG. isCN picks how QTETOTALE and QTERESTANTE are computed; the rest of
    ''' the SELECT is identical for both branches.
    ''' </summary>
    Public Function getListeLigneFactureFour(ByVal IDFacture As Integer, ByVal Spread As String, ByVal IDUser As Integer, ByVal isCN As Boolean) As DataSet
        Dim myquery As String
        ' IDLGNFACTURE, SELECTIONCREDITNOTE and IDLGNFACTUREORIGINE come first in each
        ' invoice-line query here, so the credit-note link is always available to readers.
        myquery = "SELECT " _
        & "LGNFACTURE.IDLGNFACTURE, " _
        & "LGNFACTURE.SELECTIONCREDITNOTE, " _
        & "LGNFACTURE.IDLGNFACTUREORIGINE, " _
        & "LGNE.IDLGNE, " _
        & "REF.IDREF, " _
        & "REF.PN, " _
        & "DESCRIPTION.LIBELLE AS DESCRIPTION, " _
        & "REF.IDUOMBASE, "

        ' For a credit note the quantities come from the origin line, converted to this line's UOM
        ' through UOMPN (a factor of 1 without a UOMPN row, as for the base unit). If the credit line's
        ' QTE is stored negative, an origin QTE 10 with a credit QTE -4 and a factor of 2 gives QTETOTALE
        ' 5 and QTERESTANTE 3. The UOMPN subquery must return at most one row per IDUOM and IDREF, or
        ' SQL Server fails the query.
        If isCN Then
            myquery += "lgnfactureorigine.qte /isnull((select valeur from uompn  where IDUOM = LGNFACTURE.IDUOM and idref = REF.IDREF),1) as QTETOTALE, " _
            & "(lgnfactureorigine.qte + lgnfacture.qte) / isnull((select valeur from uompn  where IDUOM = LGNFACTURE.IDUOM and idref = REF.IDREF),1)as QTERESTANTE, "

        Else
            ' Outside credit notes, QTETOTALE is the received base quantity of the LGNE row.
            ' QTERESTANTE subtracts the base quantity of every LGNFACTURE line on a type 2 invoice
            ' that points at it, this invoice included. Received 10, billed 4 here and 3 earlier
            ' gives QTERESTANTE 3. If no type 2 line points at it, the subquery is NULL, and so is
            ' QTERESTANTE.
            myquery += "SUM(ISNULL(LGNe.QTEUOMBASE, 0)) AS QTETOTALE, " _
            & "SUM(ISNULL(LGNe.QTEUOMBASE, 0)) - " _
            & "(SELECT SUM(ISNULL(LGNFACTURE.QTEUOMBASE, 0)) " _
            & "FROM LGNFACTURE INNER JOIN " _
            & "FACTURE ON LGNFACTURE.IDFACTURE = FACTURE.IDFACTURE " _
            & "WHERE LGNFACTURE.IDLGN = LGNe.IDLGNe AND FACTURE.idTYPEfacture = 2) AS QTERESTANTE, "
        End If

        ' Tail shared by both branches. The LEFT JOIN to LGNE is followed by INNER JOINs to
        ' LGNCMDFOUR and CMDFOUR, so only invoice lines whose receipt line belongs to a supplier
        ' order line come back. LGNFACTUREORIGINE.QTE sits in the GROUP BY so the credit-note
        ' expressions use a grouped column.
        myquery += "LGNFACTURE.QTE, " _
        & "LGNFACTURE.IDUOM, " _
        & "LGNFACTURE.QTEUOMBASE, " _
        & "COND.IDCOND, " _
        & "COND.LIBELLE AS COND, " _
        & "LGNFACTURE.PRIXUNIT, " _
        & "LGNFACTURE.PRIXREMISE, " _
        & "LGNFACTURE.IDDEVISE, " _
        & "LGNFACTURE.RANG, " _
        & "LGNFACTURE.EXCHANGERATEDATE, " _
        & "CMDFOUR.IDCMDFOUR, " _
        & "CMDFOUR.NUMDOC AS CMDFOUR, " _
        & "LGNE.SN, " _
        & "LGNE.BN, " _
        & "LGNE.DATEPEREMPTION, " _
        & "LGNE.DATESORTIE, " _
        & "LGNE.DATEFAB, " _
        & "RECE.NUMDOC AS RECE, " _
        & "CMDFOUR.DROPSHIPMENT " _
        & "FROM LGNFACTURE LEFT JOIN LGNE ON LGNFACTURE.IDLGN = LGNE.IDLGNE " _
        & "LEFT JOIN COND ON LGNE.IDCOND = COND.IDCOND " _
        & "INNER JOIN LGNCMDFOUR ON LGNE.IDLGNCMDFOUR = LGNCMDFOUR.IDLGNCMDFOUR " _
        & "INNER JOIN CMDFOUR ON LGNCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR  " _
        & "LEFT JOIN RECE ON LGNE.IDRECE = RECE.IDRECE " _
        & "LEFT JOIN REF ON LGNFACTURE.IDREF = REF.IDREF " _
        & "LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION left join lgnfacture as lgnfactureorigine on lgnfactureorigine.idlgnfacture = lgnfacture.idlgnfactureorigine" _
        & " WHERE LGNFACTURE.IDFACTURE = " & IDFacture _
        & " GROUP BY " _
        & "LGNFACTURE.IDLGNFACTURE, " _
        & "LGNE.IDLGNE, " _
        & "LGNFACTURE.SELECTIONCREDITNOTE, " _
        & "LGNFACTURE.IDLGNFACTUREORIGINE, " _
        & "REF.IDREF, " _
        & "REF.PN, " _
        & "DESCRIPTION.LIBELLE, " _
        & "REF.IDUOMBASE, " _
        & "LGNFACTURE.QTE, " _
        & "LGNFACTURE.IDUOM, " _
        & "LGNFACTURE.QTEUOMBASE, " _
        & "COND.IDCOND, " _
        & "COND.LIBELLE, " _
        & "LGNFACTURE.PRIXUNIT, " _
        & "LGNFACTURE.PRIXREMISE, " _
        & "LGNFACTURE.IDDEVISE, " _
        & "LGNFACTURE.RANG, " _
        & "LGNFACTURE.EXCHANGERATEDATE, " _
        & "CMDFOUR.IDCMDFOUR, " _
        & "CMDFOUR.NUMDOC, " _
        & "LGNE.SN, " _
        & "LGNE.BN, " _
        & "LGNE.DATEPEREMPTION, " _
        & "LGNE.DATESORTIE, " _
        & "LGNE.DATEFAB, " _
        & "RECE.NUMDOC, " _
        & "CMDFOUR.DROPSHIPMENT, " _
        & "LGNFACTURE.SELECTIONCREDITNOTE, " _
        & "LGNFACTUREORIGINE.QTE " _
        & "ORDER BY LGNFACTURE.RANG ASC"

        Return dbAccess.executeRequeteSelect(myquery)
    End Function

    ''' <summary>
    ''' Same shape as the non-credit supplier query, but through rep_LGNCMDFOUR and rep_CMDFOUR,
    ''' still subtracting lines of type 2 invoices. The INNER JOINs keep only invoice lines whose
    ''' LGNE row has an IDrep_LGNCMDFOUR. rep_CMDFOUR.ID replaces IDCMDFOUR, and dstocustomer is
    ''' aliased DROPSHIPMENT, so readers find that column under the supplier name.
    ''' </summary>
    Public Function getListeLigneFactureFourRO(ByVal idfacture As Integer)

        Dim myquery As String = "SELECT " _
        & "LGNFACTURE.IDLGNFACTURE, " _
        & "LGNFACTURE.SELECTIONCREDITNOTE, " _
        & "LGNFACTURE.IDLGNFACTUREORIGINE, " _
        & "LGNE.IDLGNE, " _
        & "REF.IDREF, " _
        & "REF.PN, " _
        & "DESCRIPTION.LIBELLE AS DESCRIPTION, " _
        & "REF.IDUOMBASE, " _
        & "SUM(ISNULL(LGNe.QTEUOMBASE, 0)) AS QTETOTALE, " _
        & "SUM(ISNULL(LGNe.QTEUOMBASE, 0)) - " _
        & "(SELECT SUM(ISNULL(LGNFACTURE.QTEUOMBASE, 0)) " _
        & "FROM LGNFACTURE INNER JOIN " _
        & "FACTURE ON LGNFACTURE.IDFACTURE = FACTURE.IDFACTURE " _
        & "WHERE LGNFACTURE.IDLGN = LGNe.IDLGNe AND FACTURE.idTYPEfacture = 2) AS QTERESTANTE, " _
        & "LGNFACTURE.QTE, " _
        & "LGNFACTURE.IDUOM, " _
        & "LGNFACTURE.QTEUOMBASE, " _
        & "COND.IDCOND, " _
        & "COND.LIBELLE AS COND, " _
        & "LGNFACTURE.PRIXUNIT, " _
        & "LGNFACTURE.PRIXREMISE, " _
        & "LGNFACTURE.IDDEVISE, " _
        & "LGNFACTURE.RANG, " _
        & "LGNFACTURE.EXCHANGERATEDATE, " _
        & "rep_CMDFOUR.ID, " _
        & "rep_CMDFOUR.NUMDOC AS CMDFOUR, " _
        & "LGNE.SN, " _
        & "LGNE.BN, " _
        & "LGNE.DATEPEREMPTION, " _
        & "LGNE.DATESORTIE, " _
        & "LGNE.DATEFAB, " _
        & "RECE.NUMDOC AS RECE, " _
        & "rep_CMDFOUR.dstocustomer as DROPSHIPMENT " _
        & "FROM LGNFACTURE LEFT JOIN LGNE ON LGNFACTURE.IDLGN = LGNE.IDLGNE " _
        & "LEFT JOIN COND ON LGNE.IDCOND = COND.IDCOND " _
        & "INNER JOIN rep_LGNCMDFOUR ON LGNE.IDrep_LGNCMDFOUR = rep_LGNCMDFOUR.ID " _
        & "INNER JOIN rep_CMDFOUR ON rep_LGNCMDFOUR.IDdocparent = rep_CMDFOUR.ID  " _
        & "LEFT JOIN RECE ON LGNE.IDRECE = RECE.IDRECE " _
        & "LEFT JOIN REF ON LGNFACTURE.IDREF = REF.IDREF " _
        & "LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION left join lgnfacture as lgnfactureorigine on lgnfactureorigine.idlgnfacture = lgnfacture.idlgnfactureorigine" _
        & " WHERE LGNFACTURE.IDFACTURE = " & idfacture _
        & " GROUP BY " _
        & "LGNFACTURE.IDLGNFACTURE, " _
        & "LGNE.IDLGNE, " _
        & "LGNFACTURE.SELECTIONCREDITNOTE, " _
        & "LGNFACTURE.IDLGNFACTUREORIGINE, " _
        & "REF.IDREF, " _
        & "REF.PN, " _
        & "DESCRIPTION.LIBELLE, " _
        & "REF.IDUOMBASE, " _
        & "LGNFACTURE.QTE, " _
        & "LGNFACTURE.IDUOM, " _
        & "LGNFACTURE.QTEUOMBASE, " _
        & "COND.IDCOND, " _
        & "COND.LIBELLE, " _
        & "LGNFACTURE.PRIXUNIT, " _
        & "LGNFACTURE.PRIXREMISE, " _
        & "LGNFACTURE.IDDEVISE, " _
        & "LGNFACTURE.RANG, " _
        & "LGNFACTURE.EXCHANGERATEDATE, " _
        & "rep_CMDFOUR.ID, " _
        & "rep_CMDFOUR.NUMDOC, " _
        & "LGNE.SN, " _
        & "LGNE.BN, " _
        & "LGNE.DATEPEREMPTION, " _
        & "LGNE.DATESORTIE, " _
        & "LGNE.DATEFAB, " _
        & "RECE.NUMDOC, " _
        & "rep_CMDFOUR.dstocustomer, " _
        & "LGNFACTURE.SELECTIONCREDITNOTE, " _
        & "LGNFACTUREORIGINE.QTE " _
        & "ORDER BY LGNFACTURE.RANG ASC"

        Return dbAccess.executeRequeteSelect(myquery)
    End Function
    ''' <summary>
    ''' Counterpart for the exc_ order tables. QTERESTANTE here counts only lines of type 3
    ''' invoices, and the INNER JOINs keep only invoice lines whose LGNE row has an
    ''' IDexc_LGNCMDFOUR.
    ''' </summary>
    Public Function getListeLigneFactureFourEO(ByVal idfacture As Integer)

        Dim myquery As String = "SELECT " _
        & "LGNFACTURE.IDLGNFACTURE, " _
        & "LGNFACTURE.SELECTIONCREDITNOTE, " _
        & "LGNFACTURE.IDLGNFACTUREORIGINE, " _
        & "LGNE.IDLGNE, " _
        & "REF.IDREF, " _
        & "REF.PN, " _
        & "DESCRIPTION.LIBELLE AS DESCRIPTION, " _
        & "REF.IDUOMBASE, " _
        & "SUM(ISNULL(LGNe.QTEUOMBASE, 0)) AS QTETOTALE, " _
        & "SUM(ISNULL(LGNe.QTEUOMBASE, 0)) - " _
        & "(SELECT SUM(ISNULL(LGNFACTURE.QTEUOMBASE, 0)) " _
        & "FROM LGNFACTURE INNER JOIN " _
        & "FACTURE ON LGNFACTURE.IDFACTURE = FACTURE.IDFACTURE " _
        & "WHERE LGNFACTURE.IDLGN = LGNe.IDLGNe AND FACTURE.idTYPEfacture = 3) AS QTERESTANTE, " _
        & "LGNFACTURE.QTE, " _
        & "LGNFACTURE.IDUOM, " _
        & "LGNFACTURE.QTEUOMBASE, " _
        & "COND.IDCOND, " _
        & "COND.LIBELLE AS COND, " _
        & "LGNFACTURE.PRIXUNIT, " _
        & "LGNFACTURE.PRIXREMISE, " _
        & "LGNFACTURE.IDDEVISE, " _
        & "LGNFACTURE.RANG, " _
        & "LGNFACTURE.EXCHANGERATEDATE, " _
        & "exc_CMDFOUR.ID, " _
        & "exc_CMDFOUR.NUMDOC AS CMDFOUR, " _
        & "LGNE.SN, " _
        & "LGNE.BN, " _
        & "LGNE.DATEPEREMPTION, " _
        & "LGNE.DATESORTIE, " _
        & "LGNE.DATEFAB, " _
        & "RECE.NUMDOC AS RECE, " _
        & "exc_CMDFOUR.dstocustomer as DROPSHIPMENT " _
        & "FROM LGNFACTURE LEFT JOIN LGNE ON LGNFACTURE.IDLGN = LGNE.IDLGNE " _
        & "LEFT JOIN COND ON LGNE.IDCOND = COND.IDCOND " _
        & "INNER JOIN exc_LGNCMDFOUR ON LGNE.IDexc_LGNCMDFOUR = exc_LGNCMDFOUR.ID " _
        & "INNER JOIN exc_CMDFOUR ON exc_LGNCMDFOUR.IDdocparent = exc_CMDFOUR.ID  " _
        & "LEFT JOIN RECE ON LGNE.IDRECE = RECE.IDRECE " _
        & "LEFT JOIN REF ON LGNFACTURE.IDREF = REF.IDREF " _
        & "LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION left join lgnfacture as lgnfactureorigine on lgnfactureorigine.idlgnfacture = lgnfacture.idlgnfactureorigine" _
        & " WHERE LGNFACTURE.IDFACTURE = " & idfacture _
        & " GROUP BY " _
        & "LGNFACTURE.IDLGNFACTURE, " _
        & "LGNE.IDLGNE, " _
        & "LGNFACTURE.SELECTIONCREDITNOTE, " _
        & "LGNFACTURE.IDLGNFACTUREORIGINE, " _
        & "REF.IDREF, " _
        & "REF.PN, " _
        & "DESCRIPTION.LIBELLE, " _
        & "REF.IDUOMBASE, " _
        & "LGNFACTURE.QTE, " _
        & "LGNFACTURE.IDUOM, " _
        & "LGNFACTURE.QTEUOMBASE, " _
        & "COND.IDCOND, " _
        & "COND.LIBELLE, " _
        & "LGNFACTURE.PRIXUNIT, " _
        & "LGNFACTURE.PRIXREMISE, " _
        & "LGNFACTURE.IDDEVISE, " _
        & "LGNFACTURE.RANG, " _
        & "LGNFACTURE.EXCHANGERATEDATE, " _
        & "exc_CMDFOUR.ID, " _
        & "exc_CMDFOUR.NUMDOC, " _
        & "LGNE.SN, " _
        & "LGNE.BN, " _
        & "LGNE.DATEPEREMPTION, " _
        & "LGNE.DATESORTIE, " _
        & "LGNE.DATEFAB, " _
        & "RECE.NUMDOC, " _
        & "exc_CMDFOUR.dstocustomer, " _
        & "LGNFACTURE.SELECTIONCREDITNOTE, " _
        & "LGNFACTUREORIGINE.QTE " _
        & "ORDER BY LGNFACTURE.RANG ASC"

        Return dbAccess.executeRequeteSelect(myquery)
    End Function

    ''' <summary>
    ''' Client invoice lines whose shipment lines belong to rep_CMDCLIENT orders. The invoice line
    ''' points at LGNS, ES leads to the LGNE row for SN, BN and dates, and LGNEXPCLIENT leads to the
    ''' order and shipment. All those joins are LEFT, so a line with no order link still appears
    ''' with NULL order columns. ITEM is the constant 1, and remaining quantity counts type 1
    ''' invoices.
    ''' </summary>
    Public Function getListeLigneFactureClientRRQ(ByVal idfacture As Integer)
        'récupère les lignes dans la facture.

        Dim myquery As String = "SELECT " _
        & "LGNFACTURE.IDLGNFACTURE, " _
        & "LGNFACTURE.SELECTIONCREDITNOTE, " _
        & "LGNFACTURE.IDLGNFACTUREORIGINE, " _
        & "LGNS.IDLGNS, " _
        & "REF.IDREF, " _
        & "REF.PN, " _
        & " DESCRIPTION.LIBELLE AS DESCRIPTION, " _
        & "REF.IDUOMBASE, " _
        & " SUM(ISNULL(LGNS.QTEUOMBASE, 0)) AS QTETOTALE, " _
        & " SUM(ISNULL(LGNS.QTEUOMBASE, 0)) - (SELECT SUM(ISNULL(LGNFACTURE.QTEUOMBASE, 0)) " _
        & " FROM LGNFACTURE INNER JOIN FACTURE ON LGNFACTURE.IDFACTURE = FACTURE.IDFACTURE " _
        & " WHERE LGNFACTURE.IDLGN = LGNS.IDLGNS AND FACTURE.idTYPEfacture = 1) AS QTERESTANTE, " _
        & " LGNFACTURE.QTE, LGNFACTURE.IDUOM, LGNFACTURE.QTEUOMBASE, COND.IDCOND, COND.LIBELLE AS COND, LGNFACTURE.PRIXUNIT, LGNFACTURE.PRIXREMISE, " _
        & " LGNFACTURE.IDDEVISE, LGNFACTURE.RANG, LGNFACTURE.EXCHANGERATEDATE, " _
        & " rep_CMDCLIENT.ID, rep_CMDCLIENT.NUMDOC AS rep_CMDCLIENT, rep_CMDCLIENT.REFCLIENT AS REFCLIENT, " _
        & " LGNE.SN, LGNE.BN, LGNE.DATEPEREMPTION, LGNE.DATESORTIE, LGNE.DATEFAB, " _
        & " EXP.NUMDOC AS EXP, rep_CMDCLIENT.dstocustomer as DROPSHIPMENT, 1 as item " _
        & " FROM LGNFACTURE LEFT JOIN LGNS ON LGNFACTURE.IDLGN = LGNS.IDLGNS " _
        & " LEFT JOIN ES ON ES.IDLGNS = LGNS.IDLGNS " _
        & " LEFT JOIN LGNE ON ES.IDLGNE = LGNE.IDLGNE " _
        & " LEFT JOIN COND ON LGNE.IDCOND = COND.IDCOND " _
        & " LEFT JOIN LGNEXPCLIENT ON LGNS.IDLGNS = LGNEXPCLIENT.IDLGNS " _
        & " LEFT JOIN rep_LGNCMDCLIENT ON LGNEXPCLIENT.IDrep_LGNCMDCLIENT = rep_LGNCMDCLIENT.ID " _
        & " LEFT JOIN rep_CMDCLIENT ON rep_LGNCMDCLIENT.IDdocparent = rep_CMDCLIENT.ID" _
        & " LEFT JOIN EXP ON LGNEXPCLIENT.IDEXP = EXP.IDEXP " _
        & " LEFT JOIN REF ON LGNFACTURE.IDREF = REF.IDREF " _
        & " LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION " _
        & " left join lgnfacture as lgnfactureorigine on lgnfactureorigine.idlgnfacture = lgnfacture.idlgnfactureorigine " _
        & " WHERE LGNFACTURE.IDFACTURE = " & idfacture _
        & " GROUP BY LGNFACTURE.IDLGNFACTURE, LGNFACTURE.IDLGNFACTUREORIGINE, LGNS.IDLGNS, REF.IDREF, " _
        & " REF.PN, DESCRIPTION.LIBELLE, REF.IDUOMBASE, LGNFACTURE.QTE, LGNFACTURE.IDUOM, " _
        & " LGNFACTURE.QTEUOMBASE, COND.IDCOND, COND.LIBELLE, LGNFACTURE.PRIXUNIT, " _
        & " LGNFACTURE.PRIXREMISE, LGNFACTURE.IDDEVISE, LGNFACTURE.EXCHANGERATEDATE, " _
        & " LGNFACTURE.RANG, rep_CMDCLIENT.ID, rep_CMDCLIENT.REFCLIENT, rep_CMDCLIENT.NUMDOC, " _
        & " LGNE.SN, LGNE.BN, LGNE.DATEPEREMPTION, LGNE.DATESORTIE, LGNE.DATEFAB, EXP.NUMDOC, " _
        & " rep_CMDCLIENT.dstocustomer, LGNFACTURE.SELECTIONCREDITNOTE, LGNFACTUREORIGINE.QTE " _
        & "ORDER BY LGNFACTURE.RANG ASC"

        Return dbAccess.executeRequeteSelect(myquery)
    End Function
    ''' <summary>
    ''' Same query against exc_LGNCMDCLIENT and exc_CMDCLIENT. REFCUSTOMER is aliased REFCLIENT and
    ''' the order number exc_CMDCLIENT; the remaining quantity still counts type 1 invoices.
    ''' </summary>
    Public Function getListeLigneFactureClientEXC(ByVal idfacture As Integer)
        'récupère les lignes dans la facture.

        Dim myquery As String = "SELECT " _
        & "LGNFACTURE.IDLGNFACTURE, " _
        & "LGNFACTURE.SELECTIONCREDITNOTE, " _
        & "LGNFACTURE.IDLGNFACTUREORIGINE, " _
        & "LGNS.IDLGNS, " _
        & "REF.IDREF, " _
        & "REF.PN, " _
        & " DESCRIPTION.LIBELLE AS DESCRIPTION, " _
        & "REF.IDUOMBASE, " _
        & " SUM(ISNULL(LGNS.QTEUOMBASE, 0)) AS QTETOTALE, " _
        & " SUM(ISNULL(LGNS.QTEUOMBASE, 0)) - (SELECT SUM(ISNULL(LGNFACTURE.QTEUOMBASE, 0)) " _
        & " FROM LGNFACTURE INNER JOIN FACTURE ON LGNFACTURE.IDFACTURE = FACTURE.IDFACTURE " _
        & " WHERE LGNFACTURE.IDLGN = LGNS.IDLGNS AND FACTURE.idTYPEfacture = 1) AS QTERESTANTE, " _
        & " LGNFACTURE.QTE, LGNFACTURE.IDUOM, LGNFACTURE.QTEUOMBASE, COND.IDCOND, COND.LIBELLE AS COND, LGNFACTURE.PRIXUNIT, LGNFACTURE.PRIXREMISE, " _
        & " LGNFACTURE.IDDEVISE, LGNFACTURE.RANG, LGNFACTURE.EXCHANGERATEDATE, " _
        & " exc_CMDCLIENT.ID, exc_CMDCLIENT.NUMDOC AS exc_CMDCLIENT, exc_CMDCLIENT.REFCUSTOMER AS REFCLIENT, " _
        & " LGNE.SN, LGNE.BN, LGNE.DATEPEREMPTION, LGNE.DATESORTIE, LGNE.DATEFAB, " _
        & " EXP.NUMDOC AS EXP, exc_CMDCLIENT.dstocustomer as DROPSHIPMENT, 1 as item " _
        & " FROM LGNFACTURE LEFT JOIN LGNS ON LGNFACTURE.IDLGN = LGNS.IDLGNS " _
        & " LEFT JOIN ES ON ES.IDLGNS = LGNS.IDLGNS " _
        & " LEFT JOIN LGNE ON ES.IDLGNE = LGNE.IDLGNE " _
        & " LEFT JOIN COND ON LGNE.IDCOND = COND.IDCOND " _
        & " LEFT JOIN LGNEXPCLIENT ON LGNS.IDLGNS = LGNEXPCLIENT.IDLGNS " _
        & " LEFT JOIN exc_LGNCMDCLIENT ON LGNEXPCLIENT.IDexc_LGNCMDCLIENT = exc_LGNCMDCLIENT.ID " _
        & " LEFT JOIN exc_CMDCLIENT ON exc_LGNCMDCLIENT.IDdocparent = exc_CMDCLIENT.ID" _
        & " LEFT JOIN EXP ON LGNEXPCLIENT.IDEXP = EXP.IDEXP " _
        & " LEFT JOIN REF ON LGNFACTURE.IDREF = REF.IDREF " _
        & " LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION " _
        & " left join lgnfacture as lgnfactureorigine on lgnfactureorigine.idlgnfacture = lgnfacture.idlgnfactureorigine " _
        & " WHERE LGNFACTURE.IDFACTURE = " & idfacture _
        & " GROUP BY LGNFACTURE.IDLGNFACTURE, LGNFACTURE.IDLGNFACTUREORIGINE, LGNS.IDLGNS, REF.IDREF, " _
        & " REF.PN, DESCRIPTION.LIBELLE, REF.IDUOMBASE, LGNFACTURE.QTE, LGNFACTURE.IDUOM, " _
        & " LGNFACTURE.QTEUOMBASE, COND.IDCOND, COND.LIBELLE, LGNFACTURE.PRIXUNIT, " _
        & " LGNFACTURE.PRIXREMISE, LGNFACTURE.IDDEVISE, LGNFACTURE.EXCHANGERATEDATE, " _
        & " LGNFACTURE.RANG, exc_CMDCLIENT.ID, exc_CMDCLIENT.REFCUSTOMER, exc_CMDCLIENT.NUMDOC, " _
        & " LGNE.SN, LGNE.BN, LGNE.DATEPEREMPTION, LGNE.DATESORTIE, LGNE.DATEFAB, EXP.NUMDOC, " _
        & " exc_CMDCLIENT.dstocustomer, LGNFACTURE.SELECTIONCREDITNOTE, LGNFACTUREORIGINE.QTE " _
        & "ORDER BY LGNFACTURE.RANG ASC"

        Return dbAccess.executeRequeteSelect(myquery)
    End Function
    ''' <summary>
    ''' Lists the lines of client invoice IDFacture in RANG order. It reaches LGNE through ES for
    ''' SN, BN and dates, and the order through LGNEXPCLIENT and LGNCMDCLIENT. isCN switches the
    ''' quantity columns as in the supplier version.
    ''' </summary>
    Public Function getListeLigneFactureClient(ByVal IDFacture As Integer, ByVal Spread As String, ByVal IDUser As Integer, ByVal isCN As Boolean) As DataSet
        Dim myquery As String
        myquery = "SELECT " _
        & "LGNFACTURE.IDLGNFACTURE, " _
        & "LGNFACTURE.SELECTIONCREDITNOTE, " _
        & "LGNFACTURE.IDLGNFACTUREORIGINE, " _
        & "LGNS.IDLGNS, " _
        & "REF.IDREF, " _
        & "REF.PN, " _
        & "DESCRIPTION.LIBELLE AS DESCRIPTION, " _
        & "REF.IDUOMBASE, "

        ' As in the supplier query, a missing UOMPN row falls back to a factor of 1. An origin
        ' QTE 12 with a credit QTE -6 and a factor of 3 gives QTETOTALE 4 and QTERESTANTE 2.
        If isCN Then
            myquery += "lgnfactureorigine.qte /isnull((select valeur from uompn  where IDUOM = LGNFACTURE.IDUOM and idref = REF.IDREF),1) as QTETOTALE, " _
            & "(lgnfactureorigine.qte + lgnfacture.qte) / isnull((select valeur from uompn  where IDUOM = LGNFACTURE.IDUOM and idref = REF.IDREF),1)as QTERESTANTE, "

        Else
            ' Outside credit notes, this is the shipped base quantity of the LGNS row minus the
            ' base quantity on every type 1 invoice line that points at it, this invoice included.
            ' Shipped 8 with 5 billed in all gives 3.
            myquery += "SUM(ISNULL(LGNS.QTEUOMBASE, 0)) AS QTETOTALE, " _
            & "SUM(ISNULL(LGNS.QTEUOMBASE, 0)) - " _
            & "(SELECT SUM(ISNULL(LGNFACTURE.QTEUOMBASE, 0)) " _
            & "FROM LGNFACTURE INNER JOIN " _
            & "FACTURE ON LGNFACTURE.IDFACTURE = FACTURE.IDFACTURE " _
            & "WHERE LGNFACTURE.IDLGN = LGNS.IDLGNS AND FACTURE.idTYPEfacture = 1) AS QTERESTANTE, "
        End If

        ' Unlike the rep_ and exc_ client queries, ITEM comes from the stored LGNFACTURE.ITEM, and
        ' DROPSHIPMENT comes from the order line rather than the order header.
        myquery += "LGNFACTURE.QTE, " _
        & "LGNFACTURE.IDUOM, " _
        & "LGNFACTURE.QTEUOMBASE, " _
        & "COND.IDCOND, " _
        & "COND.LIBELLE AS COND, " _
        & "LGNFACTURE.PRIXUNIT, " _
        & "LGNFACTURE.PRIXREMISE, " _
        & "LGNFACTURE.IDDEVISE, " _
        & "LGNFACTURE.RANG, " _
        & "LGNFACTURE.EXCHANGERATEDATE, " _
        & "CMDCLIENT.IDCMDCLIENT, " _
        & "CMDCLIENT.NUMDOC AS CMDCLIENT, " _
        & "CMDCLIENT.REFCLIENT AS REFCLIENT, " _
        & "LGNFACTURE.ITEM, " _
        & "LGNE.SN, " _
        & "LGNE.BN, " _
        & "LGNE.DATEPEREMPTION, " _
        & "LGNE.DATESORTIE, " _
        & "LGNE.DATEFAB, " _
        & "EXP.NUMDOC AS EXP, " _
        & "LGNCMDCLIENT.DROPSHIPMENT " _
        & "FROM LGNFACTURE LEFT JOIN LGNS ON LGNFACTURE.IDLGN = LGNS.IDLGNS " _
        & "LEFT JOIN ES ON ES.IDLGNS = LGNS.IDLGNS " _
        & "LEFT JOIN LGNE ON ES.IDLGNE = LGNE.IDLGNE " _
        & "LEFT JOIN COND ON LGNE.IDCOND = COND.IDCOND " _
        & "LEFT JOIN LGNEXPCLIENT ON LGNS.IDLGNS = LGNEXPCLIENT.IDLGNS " _
        & "LEFT JOIN LGNCMDCLIENT ON LGNEXPCLIENT.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT " _
        & "LEFT JOIN CMDCLIENT ON LGNCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT " _
        & "LEFT JOIN EXP ON LGNEXPCLIENT.IDEXP = EXP.IDEXP " _
        & "LEFT JOIN REF ON LGNFACTURE.IDREF = REF.IDREF LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION left join lgnfacture as lgnfactureorigine on lgnfactureorigine.idlgnfacture = lgnfacture.idlgnfactureorigine" _
        & " WHERE LGNFACTURE.IDFACTURE = " & IDFacture _
        & " GROUP BY LGNFACTURE.IDLGNFACTURE, LGNFACTURE.IDLGNFACTUREORIGINE, LGNS.IDLGNS, REF.IDREF, REF.PN, DESCRIPTION.LIBELLE, REF.IDUOMBASE, " _
        & "LGNFACTURE.QTE, LGNFACTURE.IDUOM, LGNFACTURE.QTEUOMBASE, COND.IDCOND, COND.LIBELLE, LGNFACTURE.PRIXUNIT, LGNFACTURE.PRIXREMISE, " _
        & "LGNFACTURE.IDDEVISE, LGNFACTURE.EXCHANGERATEDATE, LGNFACTURE.RANG, CMDCLIENT.IDCMDCLIENT, CMDCLIENT.REFCLIENT, CMDCLIENT.NUMDOC, " _
        & "LGNE.SN, LGNE.BN, LGNE.DATEPEREMPTION, LGNE.DATESORTIE, LGNE.DATEFAB, EXP.NUMDOC, LGNCMDCLIENT.DROPSHIPMENT, LGNFACTURE.SELECTIONCREDITNOTE, LGNFACTURE.ITEM, LGNFACTUREORIGINE.QTE " _
        & "ORDER BY LGNFACTURE.RANG ASC"

        Return dbAccess.executeRequeteSelect(myquery)
    End Function
    ''' <summary>
    ''' Lines of exc_CMDFOUR document idEO still to be billed. Only LGNE rows with SELECTION = 1 and
    ''' discrepancy = 0 are taken, and HAVING drops rows whose remainder is exactly zero. The inner
    ''' ISNULL makes a never-billed row report its full quantity: received 5 with no type 3 line
    ''' gives 5, and with 5 billed the row is dropped. A negative remainder still shows.
    ''' </summary>
    Public Function getListeEO(ByVal idEO As Integer)
        ' IDCMDFOUR and CMDFOUR come back as NULL so the column names match getListeCmdFour, with
        ' the document itself in id and numdoc and PRIX taken from PRIXEXCHANGE.
        Dim myquery As String = "SELECT " _
        & "LGNE.IDLGNE, " _
        & "REF.IDREF, " _
        & "REF.PN, " _
        & "DESCRIPTION.LIBELLE AS DESCRIPTION, " _
        & "REF.IDUOMBASE, " _
        & "SUM(ISNULL(LGNE.QTEUOMBASE, 0)) AS QTETOTALE, " _
        & "SUM(ISNULL(LGNE.QTEUOMBASE, 0)) - " _
        & "(SELECT ISNULL(SUM(ISNULL(LGNFACTURE.QTEUOMBASE, 0)), 0) " _
        & " FROM LGNFACTURE INNER JOIN FACTURE ON LGNFACTURE.IDFACTURE = FACTURE.IDFACTURE " _
        & "WHERE LGNFACTURE.IDLGN = LGNE.IDLGNE AND FACTURE.idTYPEfacture = 3) AS QTERESTANTE, " _
        & " LGNE.QTE, " _
        & "LGNE.QTEUOMBASE, " _
        & "LGNE.IDUOM, " _
        & "COND.IDCOND, " _
        & "COND.LIBELLE AS COND, " _
        & "exc_lgncmdfour.PRIXEXCHANGE as PRIX, " _
        & " exc_lgncmdfour.IDDEVISE, " _
        & "null as IDCMDFOUR, " _
        & "null AS CMDFOUR, exc_cmdfour.id, exc_cmdfour.numdoc, " _
        & "LGNE.SN, " _
        & "LGNE.BN, " _
        & " LGNE.DATEPEREMPTION, " _
        & "LGNE.DATESORTIE, " _
        & "LGNE.DATEFAB, " _
        & "RECE.NUMDOC AS RECE, " _
        & " exc_CMDFOUR.dstocustomer as DROPSHIPMENT " _
        & "FROM LGNE LEFT JOIN COND ON LGNE.IDCOND = COND.IDCOND " _
        & " LEFT JOIN REF ON LGNE.IDREF = REF.IDREF " _
        & " LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION " _
        & " INNER JOIN exc_LGNCMDFOUR ON LGNE.IDexc_LGNCMDFOUR = exc_LGNCMDFOUR.ID " _
        & "INNER JOIN exc_CMDFOUR ON exc_LGNCMDFOUR.IDdocparent = exc_CMDFOUR.ID  " _
        & " LEFT JOIN RECE ON LGNE.IDRECE = RECE.IDRECE " _
        & " WHERE LGNE.IDexc_LGNCMDFOUR IN (SELECT ID FROM exc_LGNCMDFOUR WHERE exc_LGNCMDFOUR.IDdocparent = " & idEO & ") " _
        & " AND LGNE.SELECTION = 1 and lgne.discrepancy = 0 " _
        & " GROUP BY LGNE.IDLGNE, LGNE.QTE, LGNE.QTEUOMBASE, REF.IDREF, REF.PN, DESCRIPTION.LIBELLE, " _
        & "REF.IDUOMBASE, LGNE.IDUOM, LGNE.QTEUOMBASE, COND.IDCOND, COND.LIBELLE, exc_lgncmdfour.prixexchange, exc_lgncmdfour.IDDEVISE, " _
        & "exc_CMDFOUR.id, exc_CMDFOUR.NUMDOC, LGNE.SN, LGNE.BN, LGNE.DATEPEREMPTION, LGNE.DATESORTIE, LGNE.DATEFAB, RECE.NUMDOC, exc_CMDFOUR.Dstocustomer, exc_LGNCMDFOUR.id " _
        & "HAVING SUM(ISNULL(LGNE.QTEUOMBASE, 0)) - " _
        & "(SELECT ISNULL(SUM(ISNULL(LGNFACTURE.QTEUOMBASE, 0)), 0) " _
        & "FROM LGNFACTURE inner join facture on facture.idfacture = lgnfacture.idfacture and facture.idtypefacture = 3 WHERE LGNFACTURE.IDLGN = LGNE.IDLGNE) <> 0 " _
        & "ORDER BY exc_LGNCMDFOUR.id ASC "
        Return dbAccess.executeRequeteSelect(myquery)
    End Function
    ''' <summary>
    ''' Same selection for rep_CMDFOUR document idRO, checked against type 2 invoices. PRIX is
    ''' PRIXLABOR plus PRIXSPARES of the order line; in SQL a NULL in either makes PRIX NULL.
    ''' </summary>
    Public Function getListeRO(ByVal idRO As Integer)
        Dim myquery As String = "SELECT " _
        & "LGNE.IDLGNE, " _
        & "REF.IDREF, " _
        & "REF.PN, " _
        & "DESCRIPTION.LIBELLE AS DESCRIPTION, " _
        & "REF.IDUOMBASE, " _
        & "SUM(ISNULL(LGNE.QTEUOMBASE, 0)) AS QTETOTALE, " _
        & "SUM(ISNULL(LGNE.QTEUOMBASE, 0)) - " _
        & "(SELECT ISNULL(SUM(ISNULL(LGNFACTURE.QTEUOMBASE, 0)), 0) " _
        & " FROM LGNFACTURE INNER JOIN FACTURE ON LGNFACTURE.IDFACTURE = FACTURE.IDFACTURE " _
        & "WHERE LGNFACTURE.IDLGN = LGNE.IDLGNE AND FACTURE.idTYPEfacture = 2) AS QTERESTANTE, " _
        & " LGNE.QTE, " _
        & "LGNE.QTEUOMBASE, " _
        & "LGNE.IDUOM, " _
        & "COND.IDCOND, " _
        & "COND.LIBELLE AS COND, " _
        & "(rep_lgncmdfour.prixlabor + rep_lgncmdfour.prixspares) as PRIX, " _
        & " rep_lgncmdfour.IDDEVISE, " _
        & "null as IDCMDFOUR, " _
        & "null AS CMDFOUR, rep_cmdfour.id, rep_cmdfour.numdoc, " _
        & "LGNE.SN, " _
        & "LGNE.BN, " _
        & " LGNE.DATEPEREMPTION, " _
        & "LGNE.DATESORTIE, " _
        & "LGNE.DATEFAB, " _
        & "RECE.NUMDOC AS RECE, " _
        & " rep_CMDFOUR.dstocustomer as DROPSHIPMENT " _
        & "FROM LGNE LEFT JOIN COND ON LGNE.IDCOND = COND.IDCOND " _
        & " LEFT JOIN REF ON LGNE.IDREF = REF.IDREF " _
        & " LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION " _
        & " INNER JOIN rep_LGNCMDFOUR ON LGNE.IDrep_LGNCMDFOUR = rep_LGNCMDFOUR.ID " _
        & "INNER JOIN rep_CMDFOUR ON rep_LGNCMDFOUR.IDdocparent = rep_CMDFOUR.ID  " _
        & " LEFT JOIN RECE ON LGNE.IDRECE = RECE.IDRECE " _
        & " WHERE LGNE.IDrep_LGNCMDFOUR IN (SELECT ID FROM rep_LGNCMDFOUR WHERE rep_LGNCMDFOUR.IDdocparent = " & idRO & ") " _
        & " AND LGNE.SELECTION = 1 and lgne.discrepancy = 0 " _
        & " GROUP BY LGNE.IDLGNE, LGNE.QTE, LGNE.QTEUOMBASE, REF.IDREF, REF.PN, DESCRIPTION.LIBELLE, " _
        & "REF.IDUOMBASE, LGNE.IDUOM, LGNE.QTEUOMBASE, COND.IDCOND, COND.LIBELLE, " _
        & "rep_LGNCMDFOUR.PRIXLABOR, rep_LGNCMDFOUR.PRIXSPARES, rep_lgncmdfour.IDDEVISE, " _
        & "rep_CMDFOUR.id, rep_CMDFOUR.NUMDOC, LGNE.SN, LGNE.BN, LGNE.DATEPEREMPTION, LGNE.DATESORTIE, LGNE.DATEFAB, RECE.NUMDOC, rep_CMDFOUR.Dstocustomer, rep_LGNCMDFOUR.id " _
        & "HAVING SUM(ISNULL(LGNE.QTEUOMBASE, 0)) - " _
        & "(SELECT ISNULL(SUM(ISNULL(LGNFACTURE.QTEUOMBASE, 0)), 0) " _
        & "FROM LGNFACTURE inner join facture on facture.idfacture = lgnfacture.idfacture and facture.idtypefacture = 2 WHERE LGNFACTURE.IDLGN = LGNE.IDLGNE) <> 0 " _
        & "ORDER BY rep_LGNCMDFOUR.id ASC "
        Return dbAccess.executeRequeteSelect(myquery)
    End Function
    ''' <summary>
    ''' Receipt lines of supplier order IDCmdFour still to be billed against type 2 invoices, with
    ''' the same filters as getListeEO. They are ordered by the order-line RANG, which is why that
    ''' column is in the GROUP BY.
    ''' </summary>
    Public Function getListeCmdFour(ByVal IDCmdFour As Integer, ByVal Spread As String, ByVal IDUser As Integer) As DataSet
        ' PRIX rescales LGNE.PRIX by the UOMPN factor of the order-line unit over that of the
        ' receipt unit, each 1 when no UOMPN row exists. PRIX 5 with order factor 10 and receipt
        ' factor 2 gives 25. Each UOMPN subquery must find at most one row.
        Return dbAccess.executeRequeteSelect("SELECT " _
                                                & "LGNE.IDLGNE, " _
                                                & "REF.IDREF, " _
                                                & "REF.PN, " _
                                                & "DESCRIPTION.LIBELLE AS DESCRIPTION, " _
                                                & "REF.IDUOMBASE, " _
                                                & "SUM(ISNULL(LGNE.QTEUOMBASE, 0)) AS QTETOTALE, " _
                                                & "SUM(ISNULL(LGNE.QTEUOMBASE, 0)) - " _
                                                    & "(SELECT ISNULL(SUM(ISNULL(LGNFACTURE.QTEUOMBASE, 0)), 0) " _
                                                    & "FROM LGNFACTURE INNER JOIN " _
                                                    & "FACTURE ON LGNFACTURE.IDFACTURE = FACTURE.IDFACTURE " _
                                                    & "WHERE LGNFACTURE.IDLGN = LGNE.IDLGNE AND FACTURE.idTYPEfacture = 2) AS QTERESTANTE, " _
                                                & "LGNE.QTE, " _
                                                & "LGNE.QTEUOMBASE, " _
                                                & "LGNE.IDUOM, " _
                                                & "COND.IDCOND, " _
                                                & "COND.LIBELLE AS COND, " _
                                                & "LGNE.PRIX * isnull((select valeur from uompn where idref = LGNCMDFOUR.idref and iduom =LGNCMDFOUR.iduom),1)/isnull((select valeur from uompn where idref = LGNE.idref and iduom =LGNE.iduom),1) as prix, " _
                                                & "LGNE.IDDEVISE, " _
                                                & "CMDFOUR.IDCMDFOUR, " _
                                                & "CMDFOUR.NUMDOC AS CMDFOUR, " _
                                                & "LGNE.SN, " _
                                                & "LGNE.BN, " _
                                                & "LGNE.DATEPEREMPTION, " _
                                                & "LGNE.DATESORTIE, " _
                                                & "LGNE.DATEFAB, " _
                                                & "RECE.NUMDOC AS RECE, " _
                                                & "CMDFOUR.DROPSHIPMENT " _
                                           & "FROM LGNE LEFT JOIN COND ON LGNE.IDCOND = COND.IDCOND " _
                                           & "LEFT JOIN REF ON LGNE.IDREF = REF.IDREF " _
                                           & "LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION " _
                                           & "INNER JOIN LGNCMDFOUR ON LGNE.IDLGNCMDFOUR = LGNCMDFOUR.IDLGNCMDFOUR " _
                                           & "INNER JOIN CMDFOUR ON LGNCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR  " _
                                           & "LEFT JOIN RECE ON LGNE.IDRECE = RECE.IDRECE " _
                                           & "WHERE LGNE.IDLGNCMDFOUR IN (SELECT IDLGNCMDFOUR FROM LGNCMDFOUR WHERE LGNCMDFOUR.IDCMDFOUR = " & IDCmdFour & ") " _
                                           & "AND LGNE.SELECTION = 1 and lgne.discrepancy = 0 " _
                                           & "GROUP BY LGNE.IDLGNE, LGNE.QTE, LGNE.QTEUOMBASE, REF.IDREF, REF.PN, DESCRIPTION.LIBELLE, " _
                                           & "REF.IDUOMBASE, LGNE.IDUOM, LGNCMDFOUR.iduom,LGNCMDFOUR.IDREF, LGNE.idref, LGNE.QTEUOMBASE, COND.IDCOND, COND.LIBELLE, LGNE.PRIX, LGNE.IDDEVISE, " _
                                           & "CMDFOUR.IDCMDFOUR, CMDFOUR.NUMDOC, LGNE.SN, LGNE.BN, LGNE.DATEPEREMPTION, LGNE.DATESORTIE, LGNE.DATEFAB, RECE.NUMDOC, CMDFOUR.DROPSHIPMENT, LGNCMDFOUR.RANG " _
                                           & "HAVING SUM(ISNULL(LGNE.QTEUOMBASE, 0)) - " _
                                            & "(SELECT ISNULL(SUM(ISNULL(LGNFACTURE.QTEUOMBASE, 0)), 0) " _
                                            & "FROM LGNFACTURE inner join facture on facture.idfacture = lgnfacture.idfacture and facture.idtypefacture = 2 WHERE LGNFACTURE.IDLGN = LGNE.IDLGNE) <> 0 " _
                                           & "ORDER BY LGNCMDFOUR.RANG ASC")
    End Function

    ''' <summary>
    ''' Shipment lines of client order IDCmdClient with LGNS.SELECTION = 1 and base quantity left
    ''' after type 1 invoices. IDExpedition 0 lists every shipment; any other value keeps only that
    ''' shipment.
    ''' </summary>
    Public Function getListeCmdClient(ByVal IDCmdClient As Integer, ByVal IDExpedition As Integer, ByVal Spread As String, ByVal IDUser As Integer) As DataSet
        Dim myquery As New Text.StringBuilder
        ' PRIXUNITV is rescaled from the order's sale unit IDUOMV to the shipped unit: 30 with a
        ' sale factor of 6 and a shipped factor of 2 gives 90, a missing UOMPN row counting as 1.
        ' The WHERE on CMDCLIENT turns the LEFT JOINs on the order side into a filter, so unlinked
        ' shipment lines are excluded.
        myquery.Append("SELECT LGNS.IDLGNS, REF.IDREF, REF.PN, DESCRIPTION.LIBELLE AS DESCRIPTION, " _
                        & "REF.IDUOMBASE, SUM(ISNULL(LGNS.QTEUOMBASE, 0)) AS QTETOTALE, " _
                        & "SUM(ISNULL(LGNS.QTEUOMBASE, 0)) - (SELECT ISNULL(SUM(ISNULL(LGNFACTURE.QTEUOMBASE, 0)), 0) " _
                        & "FROM LGNFACTURE INNER JOIN FACTURE ON LGNFACTURE.IDFACTURE = FACTURE.IDFACTURE " _
                        & "WHERE LGNFACTURE.IDLGN = LGNS.IDLGNS AND FACTURE.idTYPEfacture = 1) AS QTERESTANTE, " _
                        & "LGNS.QTE, LGNS.QTEUOMBASE, LGNS.IDUOM, COND.IDCOND, COND.LIBELLE AS COND, " _
                        & "LGNCMDCLIENT.PRIXUNITV * isnull((select valeur from uompn where iduom = LGNCMDCLIENT.IDUOMV and idref = LGNCMDCLIENT.idref),1) / isnull((select valeur from uompn where iduom = LGNS.IDUOM and idref = LGNS.idref),1) as PRIXUNITV, " _
                        & "LGNCMDCLIENT.IDUOMV, LGNCMDCLIENT.IDDEVISEV, CMDCLIENT.IDCMDCLIENT, CMDCLIENT.NUMDOC AS CMDCLIENT, " _
                        & "CMDCLIENT.REFCLIENT AS REFCLIENT, LGNE.SN, LGNE.BN, LGNE.DATEPEREMPTION, LGNE.DATESORTIE, LGNE.DATEFAB, " _
                        & "LGNCMDCLIENT.ITEM, EXP.NUMDOC AS EXP, LGNCMDCLIENT.DROPSHIPMENT, LGNCMDCLIENT.EXCHANGERATEDATE, lgncmdclient.prixremise " _
                   & "FROM LGNS LEFT JOIN ES ON ES.IDLGNS = LGNS.IDLGNS " _
                   & "LEFT JOIN LGNE ON ES.IDLGNE = LGNE.IDLGNE " _
                   & "LEFT JOIN COND ON LGNE.IDCOND = COND.IDCOND " _
                   & "LEFT JOIN LGNEXPCLIENT ON LGNS.IDLGNS = LGNEXPCLIENT.IDLGNS " _
                   & "LEFT JOIN LGNCMDCLIENT ON LGNEXPCLIENT.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT " _
                   & "LEFT JOIN CMDCLIENT ON LGNCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT " _
                   & "LEFT JOIN EXP ON LGNEXPCLIENT.IDEXP = EXP.IDEXP " _
                   & "LEFT JOIN REF ON LGNS.IDREF = REF.IDREF " _
                   & "LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION " _
                   & "WHERE CMDCLIENT.IDCMDCLIENT = " & IDCmdClient & " AND LGNS.SELECTION = 1 ")
        ' Appended between the WHERE and the GROUP BY, so it must stay before the next Append.
        If IDExpedition <> 0 Then
            myquery.Append("AND EXP.IDEXP = " & IDExpedition & " ")
        End If
        ' The HAVING repeats the remaining-quantity expression, wrapped in ISNULL so a
        ' never-invoiced line is kept with its full quantity, and drops lines at exactly zero.
        myquery.Append("GROUP BY LGNS.IDLGNS, LGNS.QTE, LGNS.QTEUOMBASE, REF.IDREF, REF.PN, DESCRIPTION.LIBELLE, " _
                   & "REF.IDUOMBASE, LGNS.IDUOM, LGNS.QTEUOMBASE, COND.IDCOND, COND.LIBELLE, " _
                   & "LGNCMDCLIENT.PRIXUNITV, LGNCMDCLIENT.IDUOMV, LGNCMDCLIENT.IDDEVISEV, CMDCLIENT.IDCMDCLIENT, CMDCLIENT.NUMDOC, " _
                   & "CMDCLIENT.REFCLIENT, LGNE.SN, LGNE.BN, LGNE.DATEPEREMPTION, LGNE.DATESORTIE, LGNE.DATEFAB, EXP.NUMDOC, " _
                   & "LGNCMDCLIENT.DROPSHIPMENT, LGNCMDCLIENT.EXCHANGERATEDATE, LGNCMDCLIENT.RANG, LGNCMDCLIENT.ITEM ,LGNCMDCLIENT.idref,LGNS.idref, lgncmdclient.prixremise " _
                   & "HAVING SUM(ISNULL(LGNS.QTEUOMBASE, 0)) - (SELECT ISNULL(SUM(ISNULL(LGNFACTURE.QTEUOMBASE, 0)), 0) " _
                   & "FROM LGNFACTURE INNER JOIN FACTURE ON LGNFACTURE.IDFACTURE = FACTURE.IDFACTURE " _
                   & "WHERE LGNFACTURE.IDLGN = LGNS.IDLGNS AND FACTURE.idTYPEfacture = 1) <> 0 " _
                   & "ORDER BY LGNCMDCLIENT.RANG ASC")
        Return dbAccess.executeRequeteSelect(myquery.ToString)
    End Function

    ''' <summary>
    ''' Loads the units defined for IDPN into the UOM array, one CUOM per row, with DBNull columns
    ''' replaced by defaults through Converter.
    ''' </summary>
    Public Sub getUOM()
        Dim Ds As DataSet
        ' The local UOM hides the field of the same name, hence Me.UOM for the array.
        Dim UOM As New CUOM
        UOM.setAccesBD(dbAccess)
        Ds = UOM.getListe(IDPN)
        ' With no rows the array keeps whatever it held before, so changing IDPN alone does not
        ' clear it.
        If Ds.Tables(0).Rows.Count > 0 Then
            ReDim Me.UOM(Ds.Tables(0).Rows.Count - 1)
            For i As Integer = 0 To Ds.Tables(0).Rows.Count - 1
                Me.UOM(i) = New CUOM
                Me.UOM(i).IDUOM = Converter.ConvertDBNull(Ds.Tables(0).Rows(i).Item("IDUOM"), 0)
                Me.UOM(i).Divisible = Converter.ConvertDBNull(Ds.Tables(0).Rows(i).Item("DIVISIBLE"), False)
                Me.UOM(i).UOM = Converter.ConvertDBNull(Ds.Tables(0).Rows(i).Item("LIBELLE"), "")
                Me.UOM(i).Valeur = Converter.ConvertDBNull(Ds.Tables(0).Rows(i).Item("VALEUR"), False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Loads the fees attached to IDLigne into Frais. GetValue True asks CFrais for
    ''' FactureFournisseur fees and False for Reception fees, both looked up by the same IDLigne.
    ''' </summary>
    Public Sub getFrais(ByVal GetValue As Boolean)
        Dim Frais As New CFrais
        Dim Ds As DataSet
        Frais.setAccesBD(dbAccess)
        If GetValue Then
            Ds = Frais.getListe(CFrais.ETypeDeFrais.FactureFournisseur, IDLigne)
        Else
            Ds = Frais.getListe(CFrais.ETypeDeFrais.Reception, IDLigne)
        End If

        ' No rows leaves Frais as it was. Each new CFrais is given dbAccess as well.
        If Ds.Tables(0).Rows.Count > 0 Then
            ReDim Me.Frais(Ds.Tables(0).Rows.Count - 1)
            For i As Integer = 0 To Ds.Tables(0).Rows.Count - 1
                Me.Frais(i) = New CFrais
                Me.Frais(i).setAccesBD(dbAccess)
                Me.Frais(i).IDFraisLigne = Converter.ConvertDBNull(Ds.Tables(0).Rows(i).Item("IDFRAISLGN"), 0)
                Me.Frais(i).IDFrais = Converter.ConvertDBNull(Ds.Tables(0).Rows(i).Item("IDFRAIS"), 0)
                Me.Frais(i).Frais = Converter.ConvertDBNull(Ds.Tables(0).Rows(i).Item("LIBELLE"), "")
                Me.Frais(i).Valeur = Converter.ConvertDBNull(Ds.Tables(0).Rows(i).Item("VALEUR"), 0)
                Me.Frais(i).IDDevise = Converter.ConvertDBNull(Ds.Tables(0).Rows(i).Item("IDDEVISE"), 0)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Rewrites the fee rows of the line: every FRAISLGNFACTURE row of IDLigne is deleted, then one
    ''' row per Frais element is inserted. IDLigne must already hold the final id, which is why save
    ''' calls this after the line insert.
    ''' </summary>
    Protected Sub EnregistreFrais(ByVal IDUser As Integer)
        dbAccess.executeRequeteAction("DELETE FROM FRAISLGNFACTURE WHERE IDLGNFACTURE = " & IDLigne)
        If Not Me.Frais Is Nothing Then
            For i As Integer = 0 To Me.Frais.GetUpperBound(0)
                Tool.setAccesBD(dbAccess)
                ' A fresh id is fetched for each row and written back into the CFrais before that
                ' row's insert.
                Me.Frais(i).IDFraisLigne = Tool.getFirstID("FRAISLGNFACTURE", "IDFRAISLGNFACTURE")

                ' Valeur uses the invariant culture so the decimal separator is a dot, while the
                ' date text uses the current culture.
                dbAccess.executeRequeteAction("INSERT INTO FRAISLGNFACTURE(IDFRAISLGNFACTURE, IDFRAIS, IDLGNFACTURE, VALEUR, IDDEVISE, [USER], DATE) " _
                                                & "VALUES(" & Me.Frais(i).IDFraisLigne & ", " & Me.Frais(i).IDFrais & ", " _
                                                & Me.IDLigne & ", " & Me.Frais(i).Valeur.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & Me.Frais(i).IDDevise & ", " _
                                                & IDUser & ", """ & Date.Now.ToString & """)")
            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds m_CaractPN from CCaractPN.getListe(IDLigne), reading column 0 as the line id, column
    ''' 1 as the characteristic and column 2 as its content. It keeps only rows whose column 1 is
    ''' non-empty. When the DataSet is Nothing or empty, nothing happens and m_CaractPN keeps its
    ''' previous value.
    ''' </summary>
    Public Function generateCaract()
        Dim Ds As DataSet
        Dim CaractPN As New CCaractPN
        CaractPN.setAccesBD(dbAccess)
        Ds = CaractPN.getListe(IDLigne)
        If Not Ds Is Nothing AndAlso Ds.Tables(0).Rows.Count > 0 Then
            Dim NbCaract As Integer = 0
            For i As Integer = 0 To Ds.Tables(0).Rows.Count - 1
                ' The first pass counts kept rows so the array can be sized exactly.
                If Ds.Tables(0).Rows(i).Item(1) <> "" Then NbCaract = NbCaract + 1
            Next

            ' With no kept rows NbCaract is 0, and ReDim with an upper bound of -1 gives an empty
            ' array, so EnregistreCaract then inserts nothing.
            ReDim m_CaractPN(NbCaract - 1)
            Dim Temp As Integer = 0
            ' Temp advances only on kept rows, so the array has no Nothing gaps.
            For i As Integer = 0 To Ds.Tables(0).Rows.Count - 1
                If Ds.Tables(0).Rows(i).Item(1) <> "" Then
                    m_CaractPN(Temp) = New CCaractPN
                    m_CaractPN(Temp).setAccesBD(dbAccess)
                    m_CaractPN(Temp).IDLigne = Converter.ConvertDBNull(Ds.Tables(0).Rows(i).Item(0), "")
                    m_CaractPN(Temp).Caract = Converter.ConvertDBNull(Ds.Tables(0).Rows(i).Item(1), "")
                    m_CaractPN(Temp).Contenu = Converter.ConvertDBNull(Ds.Tables(0).Rows(i).Item(2), "")
                    Temp = Temp + 1
                End If
            Next

        End If
    End Function

    ''' <summary>
    ''' Finds the LGNE row behind this invoice line through the V_IDLGNE_FROM_IDLGNFACTURE view and
    ''' loads its certification into Certif. When the view gives no positive id, Certif is left
    ''' unchanged.
    ''' </summary>
    Public Sub getCertifications()
        Dim c_LigneCertif As CCertif_lgns
        Dim IDLgne As Integer = dbAccess.executeRequeteSelectUnique("select isnull(idlgne, 0) from V_IDLGNE_FROM_IDLGNFACTURE where idlgnfacture = " & Me.IDLigne)
        If IDLgne <= 0 Then Exit Sub

        c_LigneCertif = New CCertif_lgns(dbAccess)
        Me.Certif = c_LigneCertif.load(IDLgne)

    End Sub

    ''' <summary>
    ''' Replaces the characteristics of a line: it deletes by the IDLGNFacture argument and inserts
    ''' under Me.IDLigne. save passes Me.IDLigne, so both match there, and any other caller must do
    ''' the same.
    ''' </summary>
    Public Sub EnregistreCaract(ByVal IDLGNFacture As Integer, ByVal IDUser As Integer)
        dbAccess.executeRequeteAction("DELETE FROM LGNFACTURE_CARACT WHERE IDLGNFACTURE = " & IDLGNFacture)

        Dim strTemp As New System.Text.StringBuilder
        If Not m_CaractPN Is Nothing Then
            For i As Integer = 0 To m_CaractPN.GetUpperBound(0)
                Tool.setAccesBD(dbAccess)
                ' Empty characteristics are skipped, matching the filter in generateCaract.
                If m_CaractPN(i).Caract <> "" Then
                    ' Clears the builder so each INSERT starts empty.
                    strTemp.Remove(0, Len(strTemp.ToString))
                    strTemp.Append("INSERT INTO LGNFACTURE_CARACT(IDLGNFACTURE,CARACT,CONTENU,[USER],DATE) VALUES(")
                    strTemp.Append(Me.IDLigne).Append(", """)
                    ' The text is wrapped in double quotes, so each embedded double quote is
                    ' doubled.
                    strTemp.Append(Replace(m_CaractPN(i).Caract, """", """""")).Append(""", """)
                    strTemp.Append(Replace(m_CaractPN(i).Contenu, """", """""")).Append(""", ")
                    strTemp.Append(IDUser).Append(", """)
                    strTemp.Append(Date.Now).Append(""")")
                    dbAccess.executeRequeteAction(strTemp.ToString)
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Inserts the line as a new LGNFACTURE row of invoice IDFacture. The order matters: the new id
    ''' is taken first, then quantity and prices are converted and the row is inserted. Fees,
    ''' characteristics and, with UpdatePrix, the price history follow, each keyed by the new
    ''' IDLigne.
    ''' </summary>
    Public Sub save(ByVal IDFacture As Integer, ByVal IDUser As Integer, ByVal UpdatePrix As Boolean)
        Tool.setAccesBD(dbAccess)
        ' A new id is taken on every call, so calling save twice inserts two rows; an existing
        ' line goes through modify.
        Me.IDLigne = Tool.getFirstID("LGNFACTURE", "IDLGNFACTURE")

        Dim PrixTotal As Decimal
        Dim PrixRemiseTotal As Decimal
        Dim QteUOMBase As Decimal
        Dim strBld As New System.Text.StringBuilder

        ' Qte 0 leaves QteUOMBase at 0 and skips the conversion.
        If Me.Qte <> 0 Then
            QteUOMBase = Tool.ConvertQteUOMRef(Me.Qte, Me.IDPN, Me.IDUOM)
        End If
        ' Caps the line at what is left on the movement line, scaling Qte by the same ratio. Qte
        ' 10 with base 50 and QteRestante 30 becomes Qte 6 and base 30. With Qte 0 the base is 0,
        ' so QteRestante must not be negative, or the Decimal division by zero throws.
        If Me.QteRestante < QteUOMBase Then
            Me.Qte = (Me.QteRestante * Me.Qte) / QteUOMBase
            QteUOMBase = Me.QteRestante
        End If

        ' Prices given in IduomV are converted to IDUOM; a zero price stays 0 without a call.
        If Me.PrixUnitaire <> 0 Then
            PrixTotal = Tool.ConvertPrixUOMRef(Me.PrixUnitaire, Me.IDPN, Me.IduomV, Me.IDUOM)
        End If
        If Me.PrixUnitaireRemise <> 0 Then
            PrixRemiseTotal = Tool.ConvertPrixUOMRef(Me.PrixUnitaireRemise, Me.IDPN, Me.IduomV, Me.IDUOM)
        End If

        ' The column order of the INSERT must match the order of the values appended below.
        strBld.Append("INSERT INTO LGNFACTURE(IDLGNFACTURE, IDREF, IDFACTURE, IDUOM, IDDEVISE, IDLGN, QTE, QTEUOMBASE,ITEM, PRIXUNIT, ")
        strBld.Append("PRIXREMISE, RANG,  EXCHANGERATEDATE, SELECTIONCREDITNOTE, idlgnfactureorigine ,[USER], DATE) VALUES(")
        strBld.Append(Me.IDLigne).Append(", ")
        strBld.Append(Me.IDPN).Append(", ")
        strBld.Append(IDFacture).Append(", ")
        strBld.Append(IDUOM).Append(", ")
        strBld.Append(Me.IDDevise).Append(", ")
        ' IDLGN receives the movement line id that the list queries join on.
        strBld.Append(Me.IDLigneMouvement).Append(", ")
        strBld.Append(Me.Qte.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        strBld.Append(QteUOMBase.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        strBld.Append(Me.m_Item).Append(", ")
        strBld.Append(PrixTotal.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        strBld.Append(PrixRemiseTotal.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        strBld.Append(Rang).Append(", """)
        ' The exchange date and, further down, the timestamp are written as culture-dependent text
        ' in double quotes.
        strBld.Append(Me.m_ExchangeRateDate).Append(""", ")
        strBld.Append(Convert.ToSingle(Me.m_SelectionCreditNote)).Append(", ")
        strBld.Append(CConvert.ValueToDbString(Me.m_idlgnfactureorigine, 0)).Append(", ")
        strBld.Append(IDUser).Append(", """)
        strBld.Append(Date.Now).Append(""")")
        dbAccess.executeRequeteAction(strBld.ToString)

        ' Fees are written after the insert so they key on the new IDLigne.
        EnregistreFrais(IDUser)
        ' Only lines without an origin take characteristics; generateCaract reads them with the
        ' new IDLigne and EnregistreCaract writes them under it.
        If Me.m_idlgnfactureorigine = 0 Then
            Me.generateCaract()
            EnregistreCaract(Me.IDLigne, IDUser)
        End If

        ' A zero quantity never adds a price-history row. With False, UpdatePrixPiece inserts a
        ' new PRIXPN row dated by the invoice's DATECAPTURED.
        If UpdatePrix AndAlso Me.Qte <> 0 Then
            UpdatePrixPiece(False, IDUser)
        End If


    End Sub

    ''' <summary>
    ''' Updates the existing row IDLigne in place and rewrites its fees. The base quantity is
    ''' recomputed but not capped by QteRestante, and prices are written as held, without the IduomV
    ''' conversion of save. Characteristics are not touched.
    ''' </summary>
    Public Sub modify(ByVal IDUser As Integer, ByVal UpdatePrix As Boolean)
        Dim QteUOMBase As Decimal
        Dim strBld As New System.Text.StringBuilder

        ' Tool gets dbAccess only inside this branch; with Qte 0 the base is written as 0.
        If Me.Qte <> 0 Then
            Tool.setAccesBD(dbAccess)
            QteUOMBase = Tool.ConvertQteUOMRef(Me.Qte, Me.IDPN, Me.IDUOM)
        End If

        strBld.Append("UPDATE LGNFACTURE SET ")
        strBld.Append("IDUOM = ").Append(IDUOM).Append(", ")
        strBld.Append("IDDEVISE = ").Append(Me.IDDevise).Append(", ")
        strBld.Append("QTE = ").Append(Me.Qte.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        strBld.Append("QTEUOMBASE = ").Append(QteUOMBase.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        strBld.Append("PRIXUNIT = ").Append(Me.PrixUnitaire.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        strBld.Append("PRIXREMISE = ").Append(Me.PrixUnitaireRemise.ToString(System.Globalization.CultureInfo.InvariantCulture)).Append(", ")
        strBld.Append("RANG = ").Append(Me.Rang).Append(", ")
        strBld.Append("ITEM = ").Append(Me.m_Item).Append(", ")
        strBld.Append("EXCHANGERATEDATE = """).Append(Me.m_ExchangeRateDate).Append(""", ")
        strBld.Append("SELECTIONCREDITNOTE = ").Append(Convert.ToSingle(Me.m_SelectionCreditNote)).Append(", ")
        strBld.Append("IDLGNFACTUREORIGINE = ").Append(CConvert.ValueToDbString(Me.m_idlgnfactureorigine, 0)).Append(", ")
        strBld.Append("[USER] = ").Append(IDUser).Append(", ")
        strBld.Append("DATE = """).Append(Date.Now).Append(""" ")
        ' Every column is rewritten from the fields, so all of them must be loaded before calling.
        strBld.Append("WHERE LGNFACTURE.IDLGNFACTURE = ").Append(Me.IDLigne)

        dbAccess.executeRequeteAction(strBld.ToString)
        EnregistreFrais(IDUser)

        ' With UpdatePrix and a non-zero quantity, the existing PRIXPN rows of the line take the
        ' new discounted price and their fees are rebuilt.
        If UpdatePrix AndAlso Me.Qte <> 0 Then
            UpdatePrixPiece(True, IDUser)
        End If

    End Sub

    ''' <summary>
    ''' Removes the line and everything keyed by its IDLigne: fees, characteristics, price history
    ''' and the fees on that history.
    ''' </summary>
    Public Sub del()
        dbAccess.executeRequeteAction("DELETE FROM LGNFACTURE WHERE IDLGNFACTURE = " & IDLigne)
        dbAccess.executeRequeteAction("DELETE FROM FRAISLGNFACTURE WHERE IDLGNFACTURE = " & IDLigne)
        dbAccess.executeRequeteAction("DELETE FROM LGNFACTURE_CARACT WHERE IDLGNFACTURE = " & IDLigne)

        ' FRAISPRIXPN is deleted before PRIXPN because its subquery finds the ids through PRIXPN;
        ' in the reverse order those fee rows would be left behind.
        dbAccess.executeRequeteAction("DELETE FROM FRAISPRIXPN WHERE IDPRIXPN IN " _
                                        & "(SELECT IDPRIXPN FROM PRIXPN WHERE IDLGNFACTURE = " & IDLigne & ")")
        dbAccess.executeRequeteAction("DELETE FROM PRIXPN WHERE IDLGNFACTURE = " & IDLigne)
    End Sub

    ''' <summary>
    ''' Replaces the connection object. Helpers receive it only when a method passes it on, so this
    ''' must come before the methods whose helpers should use it.
    ''' </summary>
    Public Sub setAccesBD(ByVal dbAccess As AMS_DBTools.CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    ''' <summary>
    ''' Keeps the PRIXPN price history of the line in step with PrixUnitaireRemise and copies the
    ''' line's fees onto it. Modification True updates existing rows. False inserts one row, so that
    ''' call must follow the LGNFACTURE insert its SELECT reads.
    ''' </summary>
    Private Sub UpdatePrixPiece(ByVal Modification As Boolean, ByVal IDUser As Integer)
        If Modification Then
            ' Every PRIXPN row of this line takes the discounted price and the DATECAPTURED of the
            ' line's invoice, read through the subquery.
            dbAccess.executeRequeteAction("UPDATE PRIXPN SET PRIX = " & Me.PrixUnitaireRemise.ToString(System.Globalization.CultureInfo.InvariantCulture) _
                                            & ", DATEPRIX = (SELECT DATECAPTURED FROM LGNFACTURE INNER JOIN FACTURE ON LGNFACTURE.IDFACTURE " _
                                            & "= FACTURE.IDFACTURE WHERE LGNFACTURE.IDLGNFACTURE = " & Me.IDLigne & ") " _
                                            & "WHERE IDLGNFACTURE = " & Me.IDLigne)
        Else
            ' Tool must already have dbAccess; save sets it before reaching this call.
            Dim IDPrixPN As Integer = Tool.getFirstID("PRIXPN", "IDPRIXPN")
            ' The INSERT ... SELECT takes DATECAPTURED from the invoice of this line, so if the
            ' line row is not found nothing is inserted. Price and quantity are stored as held in
            ' the fields, with the quantity in IDUOM.
            dbAccess.executeRequeteAction("INSERT INTO PRIXPN(IDPRIXPN, IDLGNE, IDLGNFACTURE, IDDEVISE, PRIX, DATEPRIX, QTE, [USER], DATE) " _
                                        & "SELECT " & IDPrixPN & ", " _
                                        & Me.IDLigneMouvement & ", " _
                                        & Me.IDLigne & ", " _
                                        & Me.IDDevise & ", " _
                                        & Me.PrixUnitaireRemise.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " _
                                        & "DATECAPTURED, " _
                                        & Me.Qte.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " _
                                        & IDUser & ", """ _
                                        & Date.Now.ToString & """ " _
                                        & "FROM LGNFACTURE INNER JOIN FACTURE ON LGNFACTURE.IDFACTURE = FACTURE.IDFACTURE " _
                                        & "WHERE LGNFACTURE.IDLGNFACTURE = " & Me.IDLigne)
        End If
        ' Old fee copies are removed for every PRIXPN row of the line before the current Frais are
        ' copied.
        dbAccess.executeRequeteAction("DELETE FROM FRAISPRIXPN WHERE IDPRIXPN IN " _
                                        & "(SELECT IDPRIXPN FROM PRIXPN WHERE IDLGNFACTURE = " & Me.IDLigne & ")")
        If Not Me.Frais Is Nothing Then
            For i As Integer = 0 To Me.Frais.GetUpperBound(0)
                Tool.setAccesBD(dbAccess)
                Dim IDFraisPrixPN As Integer = Tool.getFirstID("FRAISPRIXPN", "IDFRAISPRIXPN")
                ' Each insert reads IDPRIXPN from the PRIXPN rows of this line, so the fee is
                ' attached to the row created or updated above.
                dbAccess.executeRequeteAction("INSERT INTO FRAISPRIXPN(IDFRAISPRIXPN, IDFRAIS, IDPRIXPN, VALEUR, IDDEVISE, [USER], DATE) SELECT " _
                                                & IDFraisPrixPN & ", " & Me.Frais(i).IDFrais & ", IDPRIXPN, " _
                                                & Me.Frais(i).Valeur.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", " & Me.Frais(i).IDDevise & ", " _
                                                & IDUser & ", """ & Date.Now.ToString & """ FROM PRIXPN WHERE IDLGNFACTURE = " _
                                                & Me.IDLigne)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shipment lines of rep_CMDCLIENT order IDCmdClient still to be billed on type 1 invoices,
    ''' optionally narrowed to shipment idExp and ordered by order-line id. IDCMDCLIENT and
    ''' CMDCLIENT come back as NULL to keep the column names of getListeCmdClient.
    ''' </summary>
    Public Function getListeRRQ(ByVal IDCmdClient As Integer, ByVal idExp As Integer) As DataSet
        ' The shipment condition is inlined through IIf. Both branches are strings, and CStr turns
        ' the Object result back into text, with idExp 0 adding nothing.
        Dim myquery As String = "SELECT LGNS.IDLGNS, REF.IDREF, REF.PN, " _
 & "DESCRIPTION.LIBELLE AS DESCRIPTION, REF.IDUOMBASE, SUM(ISNULL(LGNS.QTEUOMBASE, 0)) AS QTETOTALE, " _
 & " SUM(ISNULL(LGNS.QTEUOMBASE, 0)) - (SELECT ISNULL(SUM(ISNULL(LGNFACTURE.QTEUOMBASE, 0)), 0) " _
 & "FROM LGNFACTURE INNER JOIN FACTURE ON LGNFACTURE.IDFACTURE = FACTURE.IDFACTURE " _
 & " WHERE LGNFACTURE.IDLGN = LGNS.IDLGNS AND FACTURE.idTYPEfacture = 1) AS QTERESTANTE, " _
 & " LGNS.QTE, LGNS.QTEUOMBASE, LGNS.IDUOM, COND.IDCOND, COND.LIBELLE AS COND, " _
 & " rep_LGNCMDCLIENT.PRIXUNITV, rep_LGNCMDCLIENT.IDDEVISEV, " _
 & " null as IDCMDCLIENT, " _
 & " null AS CMDCLIENT, " _
 & " rep_CMDCLIENT.REFCLIENT AS REFCLIENT, LGNE.SN, LGNE.BN, LGNE.DATEPEREMPTION, LGNE.DATESORTIE, " _
 & " LGNE.DATEFAB, EXP.NUMDOC AS EXP, rep_CMDCLIENT.dstocustomer as DROPSHIPMENT, " _
 & " rep_LGNCMDCLIENT.EXCHANGERATEDATE FROM LGNS LEFT JOIN ES ON ES.IDLGNS = LGNS.IDLGNS " _
 & " LEFT JOIN LGNE ON ES.IDLGNE = LGNE.IDLGNE " _
 & " LEFT JOIN COND ON LGNE.IDCOND = COND.IDCOND " _
 & " LEFT JOIN LGNEXPCLIENT ON LGNS.IDLGNS = LGNEXPCLIENT.IDLGNS " _
 & " LEFT JOIN rep_LGNCMDCLIENT ON LGNEXPCLIENT.IDrep_LGNCMDCLIENT = rep_LGNCMDCLIENT.ID " _
 & " LEFT JOIN rep_CMDCLIENT ON rep_LGNCMDCLIENT.IDdocparent = rep_CMDCLIENT.ID" _
 & " LEFT JOIN EXP ON LGNEXPCLIENT.IDEXP = EXP.IDEXP " _
 & " LEFT JOIN REF ON LGNS.IDREF = REF.IDREF " _
 & " LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION " _
 & "WHERE rep_CMDCLIENT.ID = " & IDCmdClient & " AND LGNS.SELECTION = 1 " & CStr(IIf(idExp <> 0, "AND EXP.IDEXP = " & idExp & " ", "")) & "GROUP BY LGNS.IDLGNS, LGNS.QTE, LGNS.QTEUOMBASE, REF.IDREF, " _
 & "REF.PN, DESCRIPTION.LIBELLE, " _
 & " REF.IDUOMBASE, LGNS.IDUOM, LGNS.QTEUOMBASE, COND.IDCOND, COND.LIBELLE, rep_LGNCMDCLIENT.PRIXUNITV, " _
 & " rep_LGNCMDCLIENT.IDDEVISEV, " _
 & " rep_CMDCLIENT.REFCLIENT, LGNE.SN, " _
 & " LGNE.BN, LGNE.DATEPEREMPTION, LGNE.DATESORTIE, LGNE.DATEFAB, EXP.NUMDOC, rep_CMDCLIENT.dstocustomer, " _
 & " rep_LGNCMDCLIENT.EXCHANGERATEDATE, rep_lgncmdclient.id HAVING SUM(ISNULL(LGNS.QTEUOMBASE, 0)) - (SELECT ISNULL(SUM(ISNULL(LGNFACTURE.QTEUOMBASE, 0)), 0) " _
 & " FROM LGNFACTURE INNER JOIN FACTURE ON LGNFACTURE.IDFACTURE = FACTURE.IDFACTURE " _
 & " WHERE LGNFACTURE.IDLGN = LGNS.IDLGNS AND FACTURE.idTYPEfacture = 1) <> 0 " _
 & " ORDER BY rep_lgncmdclient.id ASC "

        Return dbAccess.executeRequeteSelect(myquery)

    End Function
    ''' <summary>
    ''' Same listing for exc_CMDCLIENT orders, with REFCUSTOMER aliased REFCLIENT and ordering by
    ''' exc_lgncmdclient.id.
    ''' </summary>
    Public Function getListeEXC(ByVal IDCmdClient As Integer, ByVal idExp As Integer) As DataSet
        ' The WHERE on exc_CMDCLIENT.ID turns the LEFT JOINs into a filter, so shipment lines not
        ' linked to an exc_ order line drop out; idExp 0 keeps every shipment.
        Dim myquery As String = "SELECT LGNS.IDLGNS, REF.IDREF, REF.PN, " _
 & "DESCRIPTION.LIBELLE AS DESCRIPTION, REF.IDUOMBASE, SUM(ISNULL(LGNS.QTEUOMBASE, 0)) AS QTETOTALE, " _
 & " SUM(ISNULL(LGNS.QTEUOMBASE, 0)) - (SELECT ISNULL(SUM(ISNULL(LGNFACTURE.QTEUOMBASE, 0)), 0) " _
 & "FROM LGNFACTURE INNER JOIN FACTURE ON LGNFACTURE.IDFACTURE = FACTURE.IDFACTURE " _
 & " WHERE LGNFACTURE.IDLGN = LGNS.IDLGNS AND FACTURE.idTYPEfacture = 1) AS QTERESTANTE, " _
 & " LGNS.QTE, LGNS.QTEUOMBASE, LGNS.IDUOM, COND.IDCOND, COND.LIBELLE AS COND, " _
 & " exc_LGNCMDCLIENT.PRIXUNITV, exc_LGNCMDCLIENT.IDDEVISEV, " _
 & " null as IDCMDCLIENT, " _
 & " null AS CMDCLIENT, " _
 & " exc_CMDCLIENT.REFCUSTOMER AS REFCLIENT, LGNE.SN, LGNE.BN, LGNE.DATEPEREMPTION, LGNE.DATESORTIE, " _
 & " LGNE.DATEFAB, EXP.NUMDOC AS EXP, exc_CMDCLIENT.dstocustomer as DROPSHIPMENT, " _
 & " exc_LGNCMDCLIENT.EXCHANGERATEDATE FROM LGNS LEFT JOIN ES ON ES.IDLGNS = LGNS.IDLGNS " _
 & " LEFT JOIN LGNE ON ES.IDLGNE = LGNE.IDLGNE " _
 & " LEFT JOIN COND ON LGNE.IDCOND = COND.IDCOND " _
 & " LEFT JOIN LGNEXPCLIENT ON LGNS.IDLGNS = LGNEXPCLIENT.IDLGNS " _
 & " LEFT JOIN exc_LGNCMDCLIENT ON LGNEXPCLIENT.IDexc_LGNCMDCLIENT = exc_LGNCMDCLIENT.ID " _
 & " LEFT JOIN exc_CMDCLIENT ON exc_LGNCMDCLIENT.IDdocparent = exc_CMDCLIENT.ID" _
 & " LEFT JOIN EXP ON LGNEXPCLIENT.IDEXP = EXP.IDEXP " _
 & " LEFT JOIN REF ON LGNS.IDREF = REF.IDREF " _
 & " LEFT JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION " _
 & "WHERE exc_CMDCLIENT.ID = " & IDCmdClient & " AND LGNS.SELECTION = 1 " & CStr(IIf(idExp <> 0, "AND EXP.IDEXP = " & idExp & " ", "")) & "GROUP BY LGNS.IDLGNS, LGNS.QTE, LGNS.QTEUOMBASE, REF.IDREF, " _
 & "REF.PN, DESCRIPTION.LIBELLE, " _
 & " REF.IDUOMBASE, LGNS.IDUOM, LGNS.QTEUOMBASE, COND.IDCOND, COND.LIBELLE, exc_LGNCMDCLIENT.PRIXUNITV, " _
 & " exc_LGNCMDCLIENT.IDDEVISEV, " _
 & " exc_CMDCLIENT.REFCUSTOMER, LGNE.SN, " _
 & " LGNE.BN, LGNE.DATEPEREMPTION, LGNE.DATESORTIE, LGNE.DATEFAB, EXP.NUMDOC, exc_CMDCLIENT.dstocustomer, " _
 & " exc_LGNCMDCLIENT.EXCHANGERATEDATE, exc_lgncmdclient.id HAVING SUM(ISNULL(LGNS.QTEUOMBASE, 0)) - (SELECT ISNULL(SUM(ISNULL(LGNFACTURE.QTEUOMBASE, 0)), 0) " _
 & " FROM LGNFACTURE INNER JOIN FACTURE ON LGNFACTURE.IDFACTURE = FACTURE.IDFACTURE " _
 & " WHERE LGNFACTURE.IDLGN = LGNS.IDLGNS AND FACTURE.idTYPEfacture = 1) <> 0 " _
 & " ORDER BY exc_lgncmdclient.id ASC "

        Return dbAccess.executeRequeteSelect(myquery)

    End Function
End Class
