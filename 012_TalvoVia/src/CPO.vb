Imports DRADEREX_DBTools.CDBAccess
Imports System.Data
Imports System.Text
Imports TalvoVia.fctBase
Imports TalvoVia.Constantes.Statut

Imports System.Data.SqlClient
Imports PeldeRex.CDataSetAdapter
Imports PeldeRex
Imports TalvoVia.Constantes
Imports TalvoVia.Third


''' <summary>
''' Holds one purchase order in public fields and moves it to and from the CMDFOUR table family. The
''' loaders fill the fields from the row whose key is IDPO, so IDPO must be set first. save inserts
''' a new order, modify rewrites an existing one and del removes it. The reminder and list helpers
''' work on their own inputs and do not read these fields.
''' </summary>
<System.Serializable()> Public Class CPO

	''' <summary>
	''' IDPO is the key every query in the class filters on. An IDNumDoc of 0 means no NUMDOC row
	''' exists yet, so save and modify insert one. IDFormat is only assigned by save when it
	''' generates a number, and the NUMDOC insert writes whatever IDFormat holds.
	''' </summary>
	Public IDPO, IDNumDoc, IDFormat, IDCriticite, IDDevise, IDFournisseur, IDSite, IDModePaiement, IDDelaisPaiement, IDTVA As Integer
	Public Numero As String
	''' <summary>
	''' Date.MinValue stands for "no date". save and modify write NULL for DateEcheance, DateLimite,
	''' DateACloturerAvant and DateAccRece when they hold it. DateCmd is written in every case.
	''' GetDateDepartCalculDelais falls back to the current time when DateACloturerAvant is
	''' MinValue.
	''' </summary>
	Public DateCmd, DateEcheance, DateLimite, DateACloturerAvant, DateAccRece As DateTime
	Public Operateur, Fournisseur, Commentaire, RefFournisseur As String
	''' <summary>
	''' enregistreContacts decides per entry from this array: a Nothing or empty Nom deletes the
	''' row, a non-zero IDContact updates it, and anything else is inserted with a new ID.
	''' </summary>
	Public Contact() As CContact	' Contacts du fournisseur associés a la PO
	''' <summary>
	''' Both start as empty objects, so save and modify always write the F and L coordinate columns
	''' unless a caller sets one of them to Nothing.
	''' </summary>
	Public CoordLiv, CoordFact As New CCoordonnees
    ''' <summary>
    ''' save and modify read IDTransitaire three ways: 0 leaves the forwarder columns alone, -1
    ''' blanks them, and any other value writes this struct. getInfosTransitaire returns -1 when the
    ''' stored forwarder is NULL.
    ''' </summary>
    Public Transitaire As New CForwardAgent.SForwardingAgent
	''' <summary>
	''' getInfosLigne, getInfosLignePO and getIDLignes replace this array when their query returns
	''' rows. getInterchangePN appends to it instead. enregistreLignes and majStock walk whatever it
	''' holds at the time.
	''' </summary>
	Public Lignes() As CLignePO	' Lignes de la PO
	''' <summary>
	''' IDStatut is compared numerically against Statut.PO values, so the status codes are expected
	''' to rise as the order progresses.
	''' </summary>
	Public InfosStatut As New SStatut
	''' <summary>
	''' NumVersion is loaded by getInfosPO. EnregistreInfosEnvoi only writes a send record when
	''' IDOperateur is non-zero.
	''' </summary>
	Public InfosEnvoi As New SEnvoi
	''' <summary>
	''' Both getInfosReceptions and getInfosRequisitions write into this dataset, so the one called
	''' last wins.
	''' </summary>
	Public Reception As DataSet
	Public AccuseReception As Boolean

	Public DropShipment As Boolean	' Confirmation de la livraison directe au client
	''' <summary>
	''' Only getInfosPO sets this flag, from the INTERSITE column. It stays False on an object that
	''' was never loaded, and UpdateReminder uses it to decide whether to run the reminder
	''' procedure.
	''' </summary>
	Public m_intersite As Boolean

	<Serializable()> Public Structure SStatut
		Public IDStatut, IDOperateur As Integer
		Public Operateur As String
	End Structure

	''' <summary>
	''' EnregistreInfosEnvoi turns these values into the stored codes FAX, MAIL, SITA and AUTR.
	''' </summary>
	Public Enum MethodEnvoi
		Fax
		Mail
		SITA
		Autre
	End Enum

	''' <summary>
	''' Describes one send of the order. It is stored by EnregistreInfosEnvoi, and getPrintInfos
	''' reads the NUMVERSION values back when it computes a revision.
	''' </summary>
	<Serializable()> Public Structure SEnvoi
		Public Remarque As String
		Public NumVersion, IDOperateur As Integer
		Public Methode As MethodEnvoi
		Public DateEnvoi As Date
		Public Autre As String
	End Structure

	''' <summary>
	''' Marked NonSerialized, and field initializers do not run during binary deserialization. A
	''' deserialized instance therefore has no connection object until setAccesBD is called.
	''' </summary>
	<NonSerialized()> Private dbAccess As New CDBAccess
	''' <summary>
	''' A builder shared by the SQL-building methods. Each one replaces it with New before
	''' appending, so a method must not call another builder-using method while it is halfway
	''' through a statement.
	''' </summary>
	Private StringBuilder As StringBuilder

	''' <summary>
	''' CTools needs the connection before use, which is why almost every method calls
	''' Tool.setAccesBD first.
	''' </summary>
	Private Tool As New CTools
	Private Converter As New CConvert


    ''' <summary>
    ''' Deletes the reminder rows of every line of the given order through a subquery on LGNCMDFOUR.
    ''' The order's own rows are untouched. The Function has no declared type and returns Nothing.
    ''' </summary>
    Friend Function deleteReminder(ByVal idpo As Integer)
        Me.dbAccess.executeRequeteAction("delete from reminder where idlgncmdfour in (select idlgncmdfour from lgncmdfour where idcmdfour = " & idpo & ")")
    End Function
    ''' <summary>
    ''' Writes the TBL_REMINDER table through a CDataSetAdapter built with the same descriptor
    ''' number and filter type that loadReminder uses. Reads and writes therefore go through the
    ''' same grid definition. It returns the ArrayList that the adapter's save produces.
    ''' </summary>
    Friend Function saveReminder(ByVal dts As dts_reminder, ByVal iduser As Integer) As ArrayList

        Dim GDS As New CDataSetAdapter(2111, Me.dbAccess, CAllGridDescriptor.GetInstance, CType(0, CDataSetAdapter.ETypeFiltrage))
        ' Le dt est persisté en base
        Return GDS.save(iduser, dts.TBL_REMINDER, "", True)
    End Function
    ''' <summary>
    ''' Builds a detached TBL_REMINDER row with only idfour set and passes it to loadReminder as a
    ''' filter template. The row is never added to its table.
    ''' </summary>
    Friend Function loadReminderByVendor(ByVal idVendor As Integer) As dts_reminder
        Dim dtr As dts_reminder.TBL_REMINDERRow = New dts_reminder().TBL_REMINDER.NewRow
        dtr.idfour = idVendor
        Return Me.loadReminder(dtr)
    End Function
    ''' <summary>
    ''' Same pattern as loadReminderByVendor, with the site column as the only value set on the
    ''' template row.
    ''' </summary>
    Friend Function loadReminderBySite(ByVal idSite As Integer) As dts_reminder
        Dim dtr As dts_reminder.TBL_REMINDERRow = New dts_reminder().TBL_REMINDER.NewRow
        dtr.idsite = idSite
        Return Me.loadReminder(dtr)
    End Function
    ''' <summary>
    ''' Passing Nothing makes loadReminder call the unfiltered load overload.
    ''' </summary>
    Friend Function loadReminderByAll() As dts_reminder
        Return Me.loadReminder(Nothing)
    End Function

    ''' <summary>
    ''' "Closed" means the stored status is strictly above EnCoursReception. An order still at
    ''' EnCoursReception, or at any lower status, returns False.
    ''' </summary>
    Friend Function isPOClosed(ByVal idPO As Integer) As Boolean
        Dim closed As Boolean = Me.dbAccess.executeRequeteSelectUnique("select idstatut from cmdfour where idcmdfour = " & idPO) > Statut.PO.EnCoursReception

        Return closed
    End Function
    ''' <summary>
    ''' Template row with only idcmdfour set, so the reminders of one order are loaded.
    ''' </summary>
    Friend Function loadReminderByPO(ByVal idPO As Integer) As dts_reminder
        Dim dtr As dts_reminder.TBL_REMINDERRow = New dts_reminder().TBL_REMINDER.NewRow
        dtr.idcmdfour = idPO
        Return Me.loadReminder(dtr)
    End Function
    ''' <summary>
    ''' Creates a fresh adapter and a fresh dataset on every call. A non-Nothing row acts as the
    ''' filter template, and Nothing loads everything. The result comes back typed as Object.
    ''' </summary>
    Private Function loadReminder(ByVal r As dts_reminder.TBL_REMINDERRow)
        Dim GDS As New CDataSetAdapter(2111, Me.dbAccess, CAllGridDescriptor.GetInstance, CType(0, CDataSetAdapter.ETypeFiltrage))
        Dim dts As New dts_reminder
        If Not r Is Nothing Then
            GDS.load(dts.TBL_REMINDER, r)
        Else
            GDS.load(dts.TBL_REMINDER)
        End If
        Return dts
    End Function
	''' <summary>
	''' The adapter uses descriptor 2109 with filter type 1. The blocking mode is applied before
	''' load, and ligneFiltre and filtreManuel are handed straight to the adapter. The adapter and
	''' the filled dataset are wrapped together by CListResult.GetListResult.
	''' </summary>
	Friend Function getListe(ByVal modeloading As eModeLoading, Optional ByVal ligneFiltre As IList(Of DataRow) = Nothing, Optional ByVal filtreManuel As String = "") As CListResult
		Dim GDS As New CDataSetAdapter(2109, Me.dbAccess, CAllGridDescriptor.GetInstance, CType(1, CDataSetAdapter.ETypeFiltrage))
		GDS.setBlockingMode(modeloading)
		Dim dts As New dts_listeCmdFour
		GDS.load(dts.TBL_VLIST_CMDFOUR, ligneFiltre, filtreManuel)
		Return CListResult.GetListResult(GDS, dts)

	End Function


    ''' <summary>
    ''' Builds a grid query through CTools.CreerRequeteFiltre and adds a computed INTERSITE column.
    ''' The join to TIERSTYPETIERS gives one row per type of the supplier, hence the GROUP BY. A
    ''' supplier linked to exactly 3 types gets INTERSITE 1, while one with 2 or 4 types gets 0.
    ''' </summary>
    Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Tool.setAccesBD(Me.dbAccess)

        getListe = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, _
        "CMDFOUR.IDCMDFOUR, CASE WHEN COUNT(TIERSTYPETIERS.IDTYPETIERS) = 3 THEN 1 ELSE 0 END AS INTERSITE", _
        "FROM CMDFOUR LEFT JOIN TIERS ON CMDFOUR.IDFOUR = TIERS.IDTIERS LEFT JOIN TIERSTYPETIERS ON TIERSTYPETIERS.IDTIERS = TIERS.IDTIERS LEFT JOIN TYPETIERS ON TYPETIERS.IDTYPETIERS = TIERSTYPETIERS.IDTYPETIERS LEFT JOIN STATUT ON CMDFOUR.IDSTATUT = STATUT.IDSTATUT LEFT JOIN CRITICITE ON CMDFOUR.IDCRITICITE = CRITICITE.IDCRITICITE LEFT JOIN TIERS AS TIERS2 ON CMDFOUR.IDSITE = TIERS2.IDTIERS", _
        Filtre, "", True, DisplayAll, "", "GROUP BY CMDFOUR.IDCMDFOUR, STATUT.LIBELLE, CRITICITE.LIBELLE", "", ""))
    End Function

    ''' <summary>
    ''' Lists only orders whose status is EnAttenteReception or EnCoursReception, the two states in
    ''' which goods can still be received.
    ''' </summary>
    Function getListeReception(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Tool.setAccesBD(Me.dbAccess)

        getListeReception = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, _
        "CMDFOUR.IDCMDFOUR", _
        "FROM CMDFOUR LEFT JOIN TIERS ON CMDFOUR.IDFOUR = TIERS.IDTIERS LEFT JOIN STATUT ON CMDFOUR.IDSTATUT = STATUT.IDSTATUT LEFT JOIN CRITICITE ON CMDFOUR.IDCRITICITE = CRITICITE.IDCRITICITE LEFT JOIN TIERS AS TIERS2 ON CMDFOUR.IDSITE = TIERS2.IDTIERS", _
        Filtre, _
    "WHERE CMDFOUR.IDSTATUT IN (" & Statut.PO.EnAttenteReception & ", " & Statut.PO.EnCoursReception & ")", True, DisplayAll, "", "", "", ""))
    End Function

    ''' <summary>
    ''' Filters on the IDFournisseur field rather than on a parameter. That field must be set first,
    ''' for example by getInfosPO; otherwise the query runs with supplier 0.
    ''' </summary>
    Function getListePOFacture(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As DataSet

        Tool.setAccesBD(Me.dbAccess)

        getListePOFacture = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, _
        "CMDFOUR.IDCMDFOUR", _
        "FROM CMDFOUR LEFT JOIN TIERS ON CMDFOUR.IDFOUR = TIERS.IDTIERS LEFT JOIN STATUT ON CMDFOUR.IDSTATUT = STATUT.IDSTATUT LEFT JOIN CRITICITE ON CMDFOUR.IDCRITICITE = CRITICITE.IDCRITICITE LEFT JOIN TIERS AS TIERS2 ON CMDFOUR.IDSITE = TIERS2.IDTIERS", _
        Filtre, _
        "WHERE CMDFOUR.IDFOUR = " & IDFournisseur, True, DisplayAll, "", "", "", ""))
    End Function

	''' <summary>
	''' Loads the header first because getInfosLigne copies IDFournisseur into each line. Reversing
	''' the order would give the lines the previous or default supplier.
	''' </summary>
	Sub getGeneralInfos(ByVal Spread As String, ByVal IDUser As Integer)

        getInfosPO()
        getInfosLigne(Spread, IDUser)

    End Sub

    ''' <summary>
    ''' Header plus a fixed column set for the lines. PN text, description and UOM label are not
    ''' filled this way.
    ''' </summary>
    Sub getPO()
        getInfosPO()
        getInfosLignePO()
    End Sub
    ''' <summary>
    ''' Reads a single row of the VCMDFOUR view plus the name of the supplier and of the last status
    ''' operator. Every NULL becomes the default passed to ConvertDBNull. If IDPO matches nothing,
    ''' every field keeps its previous value.
    ''' </summary>
    Sub getInfosPO()

        Dim dtSQL As New DataSet

        StringBuilder = New StringBuilder

        StringBuilder.Append("SELECT VCMDFOUR.IDCRITICITE, VCMDFOUR.IDFOUR, VCMDFOUR.IDNUMDOC, VCMDFOUR.NUMDOC, ")
        StringBuilder.Append("TIERS.CODE + ' - ' + TIERS.NOM AS FOUR, ")
        StringBuilder.Append("VCMDFOUR.IDSITE, VCMDFOUR.IDSTATUT, VCMDFOUR.IDOPSTATUT, ")
        StringBuilder.Append("UTILISATEUR.PRENOM + ' ' + UTILISATEUR.NOM AS OPSTATUT, ")
        StringBuilder.Append("VCMDFOUR.OPERATEUR, VCMDFOUR.COMMENTAIRE, VCMDFOUR.REFFOUR, ")
        StringBuilder.Append("VCMDFOUR.IDTVA, VCMDFOUR.IDMODEPAIEMENT, VCMDFOUR.IDDELAISPAIEMENT, ")
        StringBuilder.Append("VCMDFOUR.IDDEVISE, VCMDFOUR.DATECMD, VCMDFOUR.DATEECH, VCMDFOUR.DATELIMITE, ")
        StringBuilder.Append("VCMDFOUR.DATECLOT, VCMDFOUR.ACCUSERECE, VCMDFOUR.DATEACCRECE, VCMDFOUR.DROPSHIPMENT, ")
        StringBuilder.Append("VCMDFOUR.INTERSITE ")
        StringBuilder.Append("FROM VCMDFOUR ")
        StringBuilder.Append("LEFT JOIN TIERS ON VCMDFOUR.IDFOUR = TIERS.IDTIERS ")
        StringBuilder.Append("LEFT JOIN UTILISATEUR ON VCMDFOUR.IDOPSTATUT = UTILISATEUR.IDUTILISATEUR ")
        ' IDPO is the only value appended into this statement, and it is an Integer.
        StringBuilder.Append("WHERE VCMDFOUR.IDCMDFOUR = ").Append(IDPO)

        dtSQL = dbAccess.executeRequeteSelect(StringBuilder.ToString)

        With dtSQL
            ' With zero rows nothing is assigned, which callers cannot tell apart from a
            ' successful load of an unchanged object.
            If .Tables(0).Rows.Count > 0 Then

                With .Tables(0)

                    IDCriticite = CInt(Converter.ConvertDBNull(.Rows(0).Item("IDCRITICITE"), 0))
                    IDModePaiement = CInt(Converter.ConvertDBNull(.Rows(0).Item("IDMODEPAIEMENT"), 0))
                    IDDelaisPaiement = CInt(Converter.ConvertDBNull(.Rows(0).Item("IDDELAISPAIEMENT"), 0))
                    IDDevise = CInt(Converter.ConvertDBNull(.Rows(0).Item("IDDEVISE"), 0))
                    IDTVA = CInt(Converter.ConvertDBNull(.Rows(0).Item("IDTVA"), 0))
                    IDFournisseur = CInt(Converter.ConvertDBNull(.Rows(0).Item("IDFOUR"), 0))
                    IDNumDoc = CInt(Converter.ConvertDBNull(.Rows(0).Item("IDNUMDOC"), 0))
                    Numero = CStr(Converter.ConvertDBNull(.Rows(0).Item("NUMDOC"), ""))
                    Fournisseur = CStr(Converter.ConvertDBNull(.Rows(0).Item("FOUR"), ""))
                    Operateur = CStr(Converter.ConvertDBNull(.Rows(0).Item("OPERATEUR"), ""))
                    Commentaire = CStr(Converter.ConvertDBNull(.Rows(0).Item("COMMENTAIRE"), ""))
                    RefFournisseur = CStr(Converter.ConvertDBNull(.Rows(0).Item("REFFOUR"), ""))
                    DateCmd = CDate(Converter.ConvertDBNull(.Rows(0).Item("DATECMD"), 0))
                    ' A NULL date converts through Nothing to Date.MinValue. That is exactly the
                    ' value save and modify treat as "no date" and write back as NULL, so NULL
                    ' dates survive a load and save round trip.
                    DateEcheance = CDate(Converter.ConvertDBNull(.Rows(0).Item("DATEECH"), Nothing))
                    DateLimite = CDate(Converter.ConvertDBNull(.Rows(0).Item("DATELIMITE"), Nothing))
            DateACloturerAvant = CDate(Converter.ConvertDBNull(.Rows(0).Item("DATECLOT"), Nothing))
                    DateAccRece = CDate(Converter.ConvertDBNull(.Rows(0).Item("DATEACCRECE"), Nothing))

                    ' Numéro du site propriétaire de l'enregistrement
                    IDSite = CInt(Converter.ConvertDBNull(.Rows(0).Item("IDSITE"), 0))
                    InfosStatut.IDOperateur = CInt(Converter.ConvertDBNull(.Rows(0).Item("IDOPSTATUT"), 0))
                    InfosStatut.IDStatut = CInt(Converter.ConvertDBNull(.Rows(0).Item("IDSTATUT"), 0))
                    InfosStatut.Operateur = CStr(Converter.ConvertDBNull(.Rows(0).Item("OPSTATUT"), ""))

                    ' A separate scalar query that takes the highest send version recorded for
                    ' this order. MAX returns NULL when the order was never sent, and
                    ' ConvertDBNull turns that into 0.
                    InfosEnvoi.NumVersion = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT MAX(NUMVERSION) FROM INFOSENVOICMDFOUR WHERE IDCMDFOUR = " & IDPO), 0))
                    ' Confirmation de la reception de la validation du PO par le fournisseur ou via le client
                    AccuseReception = CBool(Converter.ConvertDBNull(.Rows(0).Item("ACCUSERECE"), False))
                    DropShipment = CBool(Converter.ConvertDBNull(.Rows(0).Item("DROPSHIPMENT"), False))
                    ' Feeds UpdateReminder, which skips the reminder procedure for orders flagged
                    ' here.
                    m_intersite = CBool(Converter.ConvertDBNull(.Rows(0).Item("INTERSITE"), False))

                End With
            End If
        End With

        ' Only drops the local reference. The fields already hold copies of the values.
        dtSQL = Nothing

    End Sub

    ''' <summary>
    ''' Builds its query through CreerRequeteFiltre with no user filter and a WHERE on the order
    ''' key. The Spread argument decides how the tool shapes the select. When rows come back, the
    ''' Contact array is rebuilt with one CContact per row. With no rows the previous array is left
    ''' in place.
    ''' </summary>
    Sub getInfosContact(ByVal Spread As String, ByVal IDUser As Integer)

        Dim dtSQL As New DataSet
        Dim CritereFrom, CritereSELECT, CritereID As StringBuilder


        CritereSELECT = New StringBuilder
        CritereSELECT.Append("CONTACTCMDFOUR.IDCONTACT, ")
        CritereSELECT.Append("CONTACTCMDFOUR.NOM, ")
        CritereSELECT.Append("CONTACTCMDFOUR.PRENOM, ")
        CritereSELECT.Append("CONTACTCMDFOUR.FONCTION, ")
        CritereSELECT.Append("CONTACTCMDFOUR.ADRESSE1, ")
        CritereSELECT.Append("CONTACTCMDFOUR.ADRESSE2, ")
        CritereSELECT.Append("CONTACTCMDFOUR.ADRESSE3, ")
        CritereSELECT.Append("CONTACTCMDFOUR.ZC, ")
        CritereSELECT.Append("CONTACTCMDFOUR.VILLE, ")
        CritereSELECT.Append("CONTACTCMDFOUR.ETAT, ")
        CritereSELECT.Append("CONTACTCMDFOUR.IDPAYS, ")
        CritereSELECT.Append("CONTACTCMDFOUR.TEL, ")
        CritereSELECT.Append("CONTACTCMDFOUR.DOMICILE, ")
        CritereSELECT.Append("CONTACTCMDFOUR.FAX, ")
        CritereSELECT.Append("CONTACTCMDFOUR.MAIL, ")
        CritereSELECT.Append("CONTACTCMDFOUR.MOBILE, ")
        CritereSELECT.Append("CONTACTCMDFOUR.SITA, ")
        CritereSELECT.Append("CONTACTCMDFOUR.IDDEPARTEMENT, ")
        CritereSELECT.Append("CONTACTCMDFOUR.IDTIERS, ")
        CritereSELECT.Append("CONTACTCMDFOUR.IDSITE, ")
        CritereSELECT.Append("CONTACTCMDFOUR.DEFAUT, ")
        CritereSELECT.Append("DEPARTEMENT.LIBELLE, COORD.NOMSITE, CONTACTCMDFOUR.NOTE")

        CritereFrom = New StringBuilder
        CritereFrom.Append("FROM CONTACTCMDFOUR ")
        CritereFrom.Append("LEFT JOIN DEPARTEMENT ON CONTACTCMDFOUR.IDDEPARTEMENT = DEPARTEMENT.IDDEPARTEMENT ")
        ' COORD is joined on the contact's IDSITE to supply NOMSITE. A contact whose site has no
        ' COORD row gets an empty site name.
        CritereFrom.Append("LEFT JOIN COORD ON COORD.IDCOORD = CONTACTCMDFOUR.IDSITE")

        CritereID = New StringBuilder
        CritereID.Append("WHERE CONTACTCMDFOUR.IDCMDFOUR = ").Append(IDPO)

        Tool.setAccesBD(Me.dbAccess)

        ' Passes the positional arguments straight through to CTools.CreerRequeteFiltre: the
        ' spread and user, the SELECT list, the FROM clause, no filter array, this WHERE clause on
        ' the order key, two flags and four empty strings.
        dtSQL = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, _
        IDUser, _
        CritereSELECT.ToString, _
        CritereFrom.ToString, Nothing, _
        CritereID.ToString, False, True, _
        "", "", "", ""))

        With dtSQL
            If .Tables(0).Rows.Count > 0 Then

                ' ReDim without Preserve discards any contacts edited in memory and not yet saved.
                ReDim Contact(.Tables(0).Rows.Count - 1)

                For i As Integer = 0 To Contact.GetUpperBound(0)

                    Contact(i) = New CContact

                    Contact(i).IDContact = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDCONTACT"), 0))
                    Contact(i).Nom = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("NOM"), ""))
                    Contact(i).Prenom = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("PRENOM"), ""))
                    Contact(i).Fonction = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("FONCTION"), ""))
                    Contact(i).Adresse1 = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("ADRESSE1"), ""))
                    Contact(i).Adresse2 = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("ADRESSE2"), ""))
                    Contact(i).Adresse3 = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("ADRESSE3"), ""))
                    Contact(i).ZC = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("ZC"), ""))
                    Contact(i).Ville = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("VILLE"), ""))
                    Contact(i).Etat = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("ETAT"), ""))
                    Contact(i).IDPays = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDPAYS"), 0))
                    Contact(i).Tel = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("TEL"), ""))
                    Contact(i).Domicile = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("DOMICILE"), ""))
                    Contact(i).Fax = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("FAX"), ""))
                    Contact(i).Mail = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("MAIL"), ""))
                    Contact(i).Portable = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("MOBILE"), ""))
                    Contact(i).SITA = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("SITA"), ""))
                    Contact(i).IDDepartement = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDDEPARTEMENT"), 0))
                    Contact(i).Departement = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("LIBELLE"), ""))
                    Contact(i).Note = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("NOTE"), ""))
                    Contact(i).IDTiers = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDTIERS"), 0))
                    Contact(i).IDSite = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDSITE"), 0))
                    Contact(i).NomSite = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("NOMSITE"), ""))
                    ' DEFAUT separates the main contact from the others. getPrintInfos prints the
                    ' contact with DEFAUT = 1 as the addressee and lists those with DEFAUT = 0 as
                    ' copies.
                    Contact(i).Defaut = CBool(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("DEFAUT"), 0))


                Next

            End If
        End With


        dtSQL = Nothing

    End Sub

    ''' <summary>
    ''' TypeCoord is used as a column-name prefix, so one query shape reads either billing or
    ''' delivery columns. For example, "F" selects INFOSCMDFOUR.FNOMSITE, FADRESSE1 and so on. A
    ''' character other than F or L builds columns with that prefix and assigns nothing.
    ''' </summary>
    Sub getInfosCoord(ByVal TypeCoord As Char)

        Dim dtSQL As New DataSet

        StringBuilder = New StringBuilder
        ' Appending the Char directly glues it to the column stem, for example "L" plus "ZC" gives
        ' LZC.
        StringBuilder.Append("SELECT INFOSCMDFOUR.").Append(TypeCoord).Append("NOMSITE, ")
        StringBuilder.Append("INFOSCMDFOUR.").Append(TypeCoord).Append("ADRESSE1, ")
        StringBuilder.Append("INFOSCMDFOUR.").Append(TypeCoord).Append("ADRESSE2, ")
        StringBuilder.Append("INFOSCMDFOUR.").Append(TypeCoord).Append("ADRESSE3, ")
        StringBuilder.Append("INFOSCMDFOUR.").Append(TypeCoord).Append("ZC, ")
        StringBuilder.Append("INFOSCMDFOUR.").Append(TypeCoord).Append("VILLE, ")
        StringBuilder.Append("INFOSCMDFOUR.").Append(TypeCoord).Append("ETAT, ")
        StringBuilder.Append("INFOSCMDFOUR.").Append(TypeCoord).Append("IDPAYS, ")
        StringBuilder.Append("INFOSCMDFOUR.").Append(TypeCoord).Append("TEL, ")
        StringBuilder.Append("INFOSCMDFOUR.").Append(TypeCoord).Append("FAX, ")
        StringBuilder.Append("INFOSCMDFOUR.").Append(TypeCoord).Append("MAIL FROM INFOSCMDFOUR ")
        StringBuilder.Append("WHERE INFOSCMDFOUR.IDCMDFOUR = ").Append(IDPO)

        dtSQL = dbAccess.executeRequeteSelect(StringBuilder.ToString)

        With dtSQL
            If .Tables(0).Rows.Count > 0 Then

                ' Only the first row is read. save inserts exactly one INFOSCMDFOUR row per order.
                Dim Row As DataRow = .Tables(0).Rows(0)

                ' Select Case compares the Char against one-character strings, which matches "F"
                ' and "L" exactly.
                Select Case TypeCoord

                    Case "F"    ' Coord de facturation

                        ' A new object replaces the old one, so values from a previously loaded
                        ' order cannot leak into the new one.
                        CoordFact = New CCoordonnees
                        CoordFact.NomSite = CStr(Converter.ConvertDBNull(Row.Item("FNOMSITE"), ""))
                        CoordFact.Adresse1 = CStr(Converter.ConvertDBNull(Row.Item("FADRESSE1"), ""))
                        CoordFact.Adresse2 = CStr(Converter.ConvertDBNull(Row.Item("FADRESSE2"), ""))
                        CoordFact.Adresse3 = CStr(Converter.ConvertDBNull(Row.Item("FADRESSE3"), ""))
                        CoordFact.ZC = CStr(Converter.ConvertDBNull(Row.Item("FZC"), ""))
                        CoordFact.Ville = CStr(Converter.ConvertDBNull(Row.Item("FVILLE"), ""))
                        CoordFact.Etat = CStr(Converter.ConvertDBNull(Row.Item("FETAT"), ""))
                        CoordFact.IDPays = CInt(Converter.ConvertDBNull(Row.Item("FIDPAYS"), 0))
                        CoordFact.Tel = CStr(Converter.ConvertDBNull(Row.Item("FTEL"), ""))
                        CoordFact.Fax = CStr(Converter.ConvertDBNull(Row.Item("FFAX"), ""))
                        CoordFact.Mail = CStr(Converter.ConvertDBNull(Row.Item("FMAIL"), ""))

                    Case "L"    ' Coord de livraison

                        CoordLiv = New CCoordonnees
                        CoordLiv.NomSite = CStr(Converter.ConvertDBNull(Row.Item("LNOMSITE"), ""))
                        CoordLiv.Adresse1 = CStr(Converter.ConvertDBNull(Row.Item("LADRESSE1"), ""))
                        CoordLiv.Adresse2 = CStr(Converter.ConvertDBNull(Row.Item("LADRESSE2"), ""))
                        CoordLiv.Adresse3 = CStr(Converter.ConvertDBNull(Row.Item("LADRESSE3"), ""))
                        CoordLiv.ZC = CStr(Converter.ConvertDBNull(Row.Item("LZC"), ""))
                        CoordLiv.Ville = CStr(Converter.ConvertDBNull(Row.Item("LVILLE"), ""))
                        CoordLiv.Etat = CStr(Converter.ConvertDBNull(Row.Item("LETAT"), ""))
                        CoordLiv.IDPays = CInt(Converter.ConvertDBNull(Row.Item("LIDPAYS"), 0))
                        CoordLiv.Tel = CStr(Converter.ConvertDBNull(Row.Item("LTEL"), ""))
                        CoordLiv.Fax = CStr(Converter.ConvertDBNull(Row.Item("LFAX"), ""))
                        CoordLiv.Mail = CStr(Converter.ConvertDBNull(Row.Item("LMAIL"), ""))

                End Select

                End If
        End With

        dtSQL = Nothing

    End Sub

    ''' <summary>
    ''' Returns a new struct and leaves the Transitaire field untouched; callers must assign it
    ''' themselves. With no INFOSCMDFOUR row the struct keeps its defaults. Its IDTransitaire of 0
    ''' then tells save and modify to leave the forwarder columns alone.
    ''' </summary>
    Public Function getInfosTransitaire() As CForwardAgent.SForwardingAgent

        ' A local struct built from scratch, so fields the query does not fill keep their default
        ' values.
        Dim CompagieAouB As New TalvoVia.Third.CForwardAgent.SForwardingAgent
        Dim dtSQL As New DataSet
        ' This local StringBuilder hides the shared field, so building this query does not disturb
        ' the shared builder.
        Dim StringBuilder As New StringBuilder

        StringBuilder.Append("SELECT INFOSCMDFOUR.IDTRANSITAIRE, ")
        StringBuilder.Append("INFOSCMDFOUR.TNOMSITE, ")
        StringBuilder.Append("INFOSCMDFOUR.TADRESSE1, ")
        StringBuilder.Append("INFOSCMDFOUR.TADRESSE2, ")
        StringBuilder.Append("INFOSCMDFOUR.TADRESSE3, ")
        StringBuilder.Append("INFOSCMDFOUR.TZC, ")
        StringBuilder.Append("INFOSCMDFOUR.TVILLE, ")
        StringBuilder.Append("INFOSCMDFOUR.TETAT, ")
        StringBuilder.Append("INFOSCMDFOUR.TIDPAYS, ")
        StringBuilder.Append("INFOSCMDFOUR.TTEL, ")
        StringBuilder.Append("INFOSCMDFOUR.TFAX, ")
        StringBuilder.Append("INFOSCMDFOUR.TMAIL, ")
        ' IDCOMPTECMD is the account chosen on the order. COMPTE.IDCOMPTE and LIBELLE list the
        ' accounts available for this site and forwarder pair.
        StringBuilder.Append("INFOSCMDFOUR.IDCOMPTE AS IDCOMPTECMD, COMPTE.IDCOMPTE, COMPTE.LIBELLE AS COMPTE ")
        StringBuilder.Append("FROM INFOSCMDFOUR ")
		StringBuilder.Append("INNER JOIN CMDFOUR ON INFOSCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR ")
		' COMPTETRANS matches on both the order's site and the chosen forwarder. Several accounts
		' for that pair produce several rows for the same order, each repeating the header
		' columns.
		StringBuilder.Append("LEFT JOIN COMPTETRANS ON CMDFOUR.IDSITE = COMPTETRANS.IDTIERS AND COMPTETRANS.IDTRANS = INFOSCMDFOUR.IDTRANSITAIRE ")
		StringBuilder.Append("LEFT JOIN COMPTE ON COMPTETRANS.IDCOMPTE = COMPTE.IDCOMPTE ")
		StringBuilder.Append("WHERE INFOSCMDFOUR.IDCMDFOUR = " & IDPO)

        ' The shared dbAccess runs the query; this struct is the only place its result is kept.
        dtSQL = dbAccess.executeRequeteSelect(StringBuilder.ToString)

		With dtSQL

			' All header fields come from the first row, because every row repeats them.
			If .Tables(0).Rows.Count > 0 Then
				' A NULL forwarder becomes -1, the value save and modify treat as "clear the
				' forwarder columns".
				CompagieAouB.IDTransitaire = CInt(Converter.ConvertDBNull(.Tables(0).Rows(0).Item("IDTRANSITAIRE"), -1))

				' The order's chosen account falls back to 0 when none is stored.
				CompagieAouB.IDCompte = CInt(Converter.ConvertDBNull(.Tables(0).Rows(0).Item("IDCOMPTECMD"), 0))
				CompagieAouB.Coord = New CCoordonnees
				CompagieAouB.Coord.IDPays = CInt(Converter.ConvertDBNull(.Tables(0).Rows(0).Item("TIDPAYS"), 0))
				CompagieAouB.Coord.NomSite = CStr(Converter.ConvertDBNull(.Tables(0).Rows(0).Item("TNOMSITE"), ""))
				CompagieAouB.Coord.Adresse1 = CStr(Converter.ConvertDBNull(.Tables(0).Rows(0).Item("TADRESSE1"), ""))
				CompagieAouB.Coord.Adresse2 = CStr(Converter.ConvertDBNull(.Tables(0).Rows(0).Item("TADRESSE2"), ""))
				CompagieAouB.Coord.Adresse3 = CStr(Converter.ConvertDBNull(.Tables(0).Rows(0).Item("TADRESSE3"), ""))
				CompagieAouB.Coord.ZC = CStr(Converter.ConvertDBNull(.Tables(0).Rows(0).Item("TZC"), ""))
				CompagieAouB.Coord.Ville = CStr(Converter.ConvertDBNull(.Tables(0).Rows(0).Item("TVILLE"), ""))
				CompagieAouB.Coord.Etat = CStr(Converter.ConvertDBNull(.Tables(0).Rows(0).Item("TETAT"), ""))
				CompagieAouB.Coord.Tel = CStr(Converter.ConvertDBNull(.Tables(0).Rows(0).Item("TTEL"), ""))
				CompagieAouB.Coord.Fax = CStr(Converter.ConvertDBNull(.Tables(0).Rows(0).Item("TFAX"), ""))
				CompagieAouB.Coord.Mail = CStr(Converter.ConvertDBNull(.Tables(0).Rows(0).Item("TMAIL"), ""))
				' The account list is filled only when the first row carries an account. Example:
				' 3 matching COMPTETRANS rows give Comptes(0) to Comptes(2), one per row. When the
				' first row has no account, Comptes is set to Nothing.
				If Converter.ConvertDBNull(.Tables(0).Rows(0).Item("IDCOMPTE"), 0) <> 0 Then
					' Sized from the total row count, which equals the number of matched accounts
					' because each account adds one joined row.
					ReDim CompagieAouB.Comptes(.Tables(0).Rows.Count - 1)
					For i As Integer = 0 To CompagieAouB.Comptes.GetUpperBound(0)
						CompagieAouB.Comptes(i).IDCompte = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDCOMPTE"), 0))
						CompagieAouB.Comptes(i).Libelle = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("COMPTE"), ""))
					Next
				Else
					' Nothing rather than an empty array signals "no account" to callers.
					CompagieAouB.Comptes = Nothing
				End If
			End If
		End With
		dtSQL = Nothing

		' Returned by value. Since it is a Structure, changes made by the caller do not reach the
		' field unless the caller assigns it back.
		Return CompagieAouB

    End Function

	''' <summary>
	''' Gets the lines through CLignePO.getListe, whose columns depend on the Spread layout. Columns
	''' read without a Contains check must exist in every layout. The optional ones are guarded.
	''' Each line then loads its own comments, stock units, characteristics, fees and
	''' certifications.
	''' </summary>
	Public Sub getInfosLigne(ByVal Spread As String, ByVal IDUser As Integer)

		Dim dtSQL As DataSet

		Dim infoLigne As New CLignePO
		infoLigne.setAccesBD(Me.dbAccess)

		' A temporary CLignePO only runs the list query; the lines kept in Lignes are created
		' fresh below.
		dtSQL = infoLigne.getListe(IDPO, Spread, IDUser)

		With dtSQL

			If .Tables(0).Rows.Count > 0 Then

				' Replaces any previous lines only when rows were found. An order with no lines
				' keeps the old array.
				ReDim Lignes(.Tables(0).Rows.Count - 1)

				For i As Integer = 0 To (.Tables(0).Rows.Count - 1)


					Lignes(i) = New CLignePO

					Lignes(i).IDLigne = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDLGNCMDFOUR"), 0))
					Lignes(i).IDPN = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDREF"), 0))
					Lignes(i).RangParent = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDREFPARENT"), 0))
					Lignes(i).IDCond = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDCOND"), 0))
					Lignes(i).IDUOM = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDUOM"), 0))
					Lignes(i).IDStockUOM = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDUOMSTOCK"), 0))
					' Copied from the header, so getInfosPO must have run first, as
					' getGeneralInfos ensures.
					Lignes(i).IDFournisseur = IDFournisseur
					Lignes(i).IDLigneRFQ = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDLGNDEVISFOUR"), 0))
					Lignes(i).IDLigneReq = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDLGNCMDCLIENT"), 0))
					Lignes(i).IDDevise = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDDEVISE"), 0))
					Lignes(i).IDTiersDestination = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDTIERSDEST"), 0))
					Lignes(i).IDDepotReception = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDDEPOTRECE"), 0))
					Lignes(i).Kit = CBool(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("KIT"), False))
					Lignes(i).RangKitParent = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDKITPARENT"), 0))
					Lignes(i).Selection = CBool(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("SELECTION"), False))

					Lignes(i).IDRFQ = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDDEVISFOUR"), 0))
					Lignes(i).IDLigneReappro = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDLGNCMDFOUREAPPRO"), 0))
					Lignes(i).IDLigneConsol = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDLGNCMDFOURCONSOL"), 0))
					Lignes(i).QteReceived = CDec(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("QTERECEIVED"), 0))


					' The guarded reads below let a layout omit display columns without causing a
					' missing-column error.
					If .Tables(0).Columns.Contains("PN") Then
						Lignes(i).PN = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("PN"), ""))
					End If
					If .Tables(0).Columns.Contains("DESCR") Then
						Lignes(i).Description = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("DESCR"), ""))
					End If
					If .Tables(0).Columns.Contains("COND") Then
						Lignes(i).Condition = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("COND"), ""))
					End If
					If .Tables(0).Columns.Contains("UOM") Then
						Lignes(i).UOM = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("UOM"), ""))
					End If
					If .Tables(0).Columns.Contains("QTE") Then
						Lignes(i).Qte = CDec(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("QTE"), 0))
					End If
					If .Tables(0).Columns.Contains("MOQ") Then
						Lignes(i).MOQ = CDec(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("MOQ"), 0))
					End If
					If .Tables(0).Columns.Contains("MOV") Then
						Lignes(i).MOV = CDec(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("MOV"), 0))
					End If
					If .Tables(0).Columns.Contains("MLV") Then
						Lignes(i).MLV = CDec(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("MLV"), 0))
					End If
					If .Tables(0).Columns.Contains("PRIXUNIT") Then
						Lignes(i).PrixUnitaire = CDec(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("PRIXUNIT"), 0))
						' DEVISE is read together with PRIXUNIT, so any layout that has PRIXUNIT
						' must also carry DEVISE.
						Lignes(i).Devise = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("DEVISE"), 0))
					End If
					If .Tables(0).Columns.Contains("BORNEMIN") Then
						Lignes(i).MinQte = CDec(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("BORNEMIN"), 0))
					End If
					If .Tables(0).Columns.Contains("BORNEMAX") Then
						Lignes(i).MaxQte = CDec(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("BORNEMAX"), 0))
					End If
					If .Tables(0).Columns.Contains("RANG") Then
						Lignes(i).Rang = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("RANG"), 0))
					End If
					If .Tables(0).Columns.Contains("DELAIS") Then
						Lignes(i).Delais = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("DELAIS"), 0))
					End If
					If .Tables(0).Columns.Contains("ORIGINE") Then
						Lignes(i).Origine = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("ORIGINE"), ""))
					End If
					If .Tables(0).Columns.Contains("DESTINATION") Then
						Lignes(i).Destination = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("DESTINATION"), ""))
					End If
                    If .Tables(0).Columns.Contains("DESTINATION") Then
                        Lignes(i).RequisitionNumber = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("REQNUMDOC"), ""))
                    End If
                    If .Tables(0).Columns.Contains("IDDEPOTRECE") Then
						Lignes(i).IDDepotReception = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDDEPOTRECE"), 0))
					End If
					If .Tables(0).Columns.Contains("PRIORITE") Then
						Lignes(i).Priorite = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("PRIORITE"), 0))
					End If
					If .Tables(0).Columns.Contains("NUMDOC") Then
						Lignes(i).RFQNumber = CStr(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("NUMDOC"), ""))
					End If
					If .Tables(0).Columns.Contains("IDINCOTERM") Then
						Lignes(i).IDIncoterm = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDINCOTERM"), 0))
					End If
					If .Tables(0).Columns.Contains("QTERECEIVED") Then
						Lignes(i).QteReceived = CDec(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("QTERECEIVED"), 0))
					End If

					' Every line opens five more queries of its own through the shared connection,
					' so a 20-line order costs 100 extra round trips on top of the list query.
					Lignes(i).setAccesBD(Me.dbAccess)
					Lignes(i).getCommentaires()
					Lignes(i).getStockUOM()
					' When no layout column filled UOM, the first stock unit's ID, turned into
					' text, stands in for it. This needs getStockUOM to have produced at least one
					' entry.
					If Lignes(i).UOM Is Nothing Then
						Lignes(i).UOM = CStr(Lignes(i).StockUOM(0).IDUOM)

					End If

					' True is passed here and by getInfosLignePO. getInterchangePN passes False
					' for its candidate lines.
					Lignes(i).getCaracteristiques(True)
					Lignes(i).getFrais()
					Lignes(i).getCertifications()

				Next

			End If
		End With
		dtSQL = Nothing

	End Sub

	''' <summary>
	''' Loads lines with a fixed column list straight from VLGNCMDFOUR, independent of any grid
	''' layout. PN text, description and UOM label are not read, so they stay unset.
	''' </summary>
	Private Sub getInfosLignePO()

		Dim dtSQL As New DataSet

		StringBuilder = New StringBuilder


		StringBuilder.Append("SELECT VLGNCMDFOUR.IDLGNCMDFOUR, VLGNCMDFOUR.IDREF, ")
		StringBuilder.Append("VLGNCMDFOUR.RANG, VLGNCMDFOUR.IDREFPARENT, ")
		StringBuilder.Append("VLGNCMDFOUR.IDKITPARENT, VLGNCMDFOUR.SELECTION, ")
		StringBuilder.Append("VLGNCMDFOUR.IDCOND, VLGNCMDFOUR.IDDEVISE, VLGNCMDFOUR.IDINCOTERM, VLGNCMDFOUR.QTE, VLGNCMDFOUR.BORNEMIN, ")
		StringBuilder.Append("VLGNCMDFOUR.BORNEMAX, VLGNCMDFOUR.PRIXUNIT, ")
		StringBuilder.Append("VLGNCMDFOUR.DELAIS, VLGNCMDFOUR.IDUOM, VLGNCMDFOUR.IDUOMSTOCK, VLGNCMDFOUR.MOQ, ")
		StringBuilder.Append("VLGNCMDFOUR.MOV, VLGNCMDFOUR.MLV, VLGNCMDFOUR.KIT, ")
		StringBuilder.Append("VLGNCMDFOUR.PRIORITE, VLGNCMDFOUR.IDDEPOTRECE, VLGNCMDFOUR.IDTIERSDEST, ")
		StringBuilder.Append("VLGNCMDFOUR.IDLGNCMDCLIENT, VLGNCMDFOUR.IDLGNCMDFOUREAPPRO, VLGNCMDFOUR.IDLGNCMDFOURCONSOL, ")
		StringBuilder.Append("VLGNCMDFOUR.QTERECEIVED FROM VLGNCMDFOUR ")
		' Sorting by RANG makes the index in Lignes follow the line order shown to users.
		StringBuilder.Append("WHERE VLGNCMDFOUR.IDCMDFOUR = ").Append(IDPO).Append(" ORDER BY RANG ASC")

		dtSQL = dbAccess.executeRequeteSelect(StringBuilder.ToString)

		With dtSQL

			If .Tables(0).Rows.Count > 0 Then

				' Like getInfosLigne, the array is only replaced when rows exist.
				ReDim Lignes(.Tables(0).Rows.Count - 1)

				For i As Integer = 0 To (.Tables(0).Rows.Count - 1)

					Lignes(i) = New CLignePO


					Lignes(i).IDLigne = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDLGNCMDFOUR"), 0))
					Lignes(i).IDPN = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDREF"), 0))
					Lignes(i).Rang = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("RANG"), 0))
					Lignes(i).RangParent = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDREFPARENT"), 0))
					Lignes(i).RangKitParent = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDKITPARENT"), 0))
					Lignes(i).Selection = CBool(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("SELECTION"), False))
					Lignes(i).IDCond = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDCOND"), 0))
					Lignes(i).IDDevise = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDDEVISE"), 0))
					Lignes(i).IDIncoterm = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDINCOTERM"), 0))
					Lignes(i).Qte = CDec(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("QTE"), 0))
					Lignes(i).MinQte = CDec(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("BORNEMIN"), 0))
					Lignes(i).MaxQte = CDec(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("BORNEMAX"), 0))
					Lignes(i).PrixUnitaire = CDec(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("PRIXUNIT"), 0))
					Lignes(i).Delais = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("DELAIS"), 0))
					Lignes(i).IDUOM = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDUOM"), 0))
					Lignes(i).IDStockUOM = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDUOMSTOCK"), 0))
					Lignes(i).MOQ = CDec(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("MOQ"), 0))
					Lignes(i).MOV = CDec(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("MOV"), 0))
					Lignes(i).MLV = CDec(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("MLV"), 0))
					Lignes(i).Kit = CBool(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("KIT"), False))
					Lignes(i).Priorite = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("PRIORITE"), 0))
					Lignes(i).IDDepotReception = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDDEPOTRECE"), 0))
					Lignes(i).IDTiersDestination = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDTIERSDEST"), 0))
					Lignes(i).IDLigneReq = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDLGNCMDCLIENT"), 0))
					Lignes(i).IDLigneReappro = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDLGNCMDFOUREAPPRO"), 0))
					Lignes(i).IDLigneConsol = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDLGNCMDFOURCONSOL"), 0))
					Lignes(i).QteReceived = CDec(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("QTERECEIVED"), 0))
					' The same five per-line loads as getInfosLigne, with no UOM fallback
					' afterwards.
					Lignes(i).setAccesBD(Me.dbAccess)
					Lignes(i).getCommentaires()
					Lignes(i).getStockUOM()
					Lignes(i).getCaracteristiques(True)
					Lignes(i).getFrais()
					Lignes(i).getCertifications()

				Next

			End If
		End With
		dtSQL = Nothing

	End Sub

    ''' <summary>
    ''' Returns one row with site, criticality, the supplier label "CODE - NOM" and the forwarder.
    ''' The INNER JOIN to TIERS returns no row when the supplier record is missing. The LEFT JOIN
    ''' leaves idtransitaire NULL when no INFOSCMDFOUR row exists.
    ''' </summary>
    Function getInfosDivers() As DataSet

        Dim Requete As String
        Requete = "SELECT CMDFOUR.IDSITE, CMDFOUR.IDCRITICITE, TIERS.CODE + "" - "" + TIERS.NOM AS FOUR, infoscmdfour.idtransitaire FROM CMDFOUR INNER JOIN TIERS ON CMDFOUR.IDFOUR = TIERS.IDTIERS left join infoscmdfour on infoscmdfour.idcmdfour = cmdfour.idcmdfour WHERE(CMDFOUR.IDCMDFOUR = " & IDPO & ")"

        Return dbAccess.executeRequeteSelect(Requete)

    End Function

    ''' <summary>
    ''' Appends main parts and their interchangeable parts to Lignes without clearing it. It relies
    ''' on CPN.getInterchangePN returning rows grouped by IDREF1. pn starts at 0, so the first row
    ''' opens a group unless its IDREF1 is 0 or NULL.
    ''' </summary>
    Public Sub getInterchangePN(ByVal IDPN() As Integer)

        Dim pn As Integer
        Dim dtSQL As New DataSet

        Dim i As Integer
        Dim IndexPN As Integer

        ' retourne des alternates pour la ref principale demandée
        '-------------------------------------------------

        Dim CPN As New CPN
        ' The lookup uses this order's IDSite, so that field must be loaded before the call.
        CPN.setAccesBD(Me.dbAccess)
        ' renseigne le tableau dtSQL des PN alternate trouvé donc un structur de TBL_LIGNEPN
        dtSQL = CPN.getInterchangePN(IDPN, True, Me.IDSite)
        ' dtSQL.Tables(0).Rows.Count >0 s'il y a des PN alternates pour la ref principale
        If dtSQL.Tables(0).Rows.Count > 0 Then
            For i = 0 To (dtSQL.Tables(0).Rows.Count - 1)
                '   PN est la PN principale
                If pn = Converter.ConvertDBNull(dtSQL.Tables(0).Rows(i).Item("IDREF1"), 0) Then
                    ' la variable pn contient déjà la valeur d'un PN
                    If Lignes Is Nothing Then
                        ' Grows the array one slot at a time with ReDim Preserve, starting a new
                        ' array when Lignes is Nothing.
                        ReDim Lignes(0)
                    Else
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                    End If
                    '
                    Lignes(Lignes.GetUpperBound(0)) = New CLignePO
                    ' IndexPN always points at the slot just created.
                    IndexPN = Lignes.GetUpperBound(0)

                    Lignes(IndexPN).IDPN = CInt(Converter.ConvertDBNull(dtSQL.Tables(0).Rows(i).Item("IDREF2"), 0))
                    Lignes(IndexPN).PN = CStr(Converter.ConvertDBNull(dtSQL.Tables(0).Rows(i).Item("PN2"), ""))
                    Lignes(IndexPN).Description = CStr(Converter.ConvertDBNull(dtSQL.Tables(0).Rows(i).Item("DESC2"), ""))
                    Lignes(IndexPN).TypeInterchange = CStr(Converter.ConvertDBNull(dtSQL.Tables(0).Rows(i).Item("TYPEINTERCHANGE"), ""))
                    ' RangParent receives the main part's IDREF1 value, which links the alternate
                    ' to its main line.
                    Lignes(IndexPN).RangParent = CInt(Converter.ConvertDBNull(dtSQL.Tables(0).Rows(i).Item("IDREF1"), 0))
                    Lignes(IndexPN).Kit = CBool(Converter.ConvertDBNull(dtSQL.Tables(0).Rows(i).Item("KIT2"), False))

                    Lignes(IndexPN).setAccesBD(Me.dbAccess)
                    Lignes(IndexPN).getStockUOM()
                    Lignes(IndexPN).getCaracteristiques(False)
                Else
                    ' Mise à jour de la variable par un autre PN
                    pn = CInt(Converter.ConvertDBNull(dtSQL.Tables(0).Rows(i).Item("IDREF1"), 0))

                    ' Starts a new group: pn now holds this row's IDREF1, so following rows with
                    ' the same IDREF1 take the alternate branch.
                    If Lignes Is Nothing Then
                        ReDim Lignes(0)
                    Else
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                    End If

                    Lignes(Lignes.GetUpperBound(0)) = New CLignePO


                    IndexPN = Lignes.GetUpperBound(0)

                    Lignes(IndexPN).IDPN = CInt(Converter.ConvertDBNull(dtSQL.Tables(0).Rows(i).Item("IDREF1"), 0))
                    Lignes(IndexPN).PN = CStr(Converter.ConvertDBNull(dtSQL.Tables(0).Rows(i).Item("PN1"), ""))
                    Lignes(IndexPN).Description = CStr(Converter.ConvertDBNull(dtSQL.Tables(0).Rows(i).Item("DESC1"), ""))
                    Lignes(IndexPN).Kit = CBool(Converter.ConvertDBNull(dtSQL.Tables(0).Rows(i).Item("KIT1"), False))
                    ' Only main lines are pre-selected; alternates keep Selection at its default.
                    Lignes(IndexPN).Selection = True
                    Lignes(IndexPN).setAccesBD(Me.dbAccess)
                    Lignes(IndexPN).getStockUOM()
                    Lignes(IndexPN).getCaracteristiques(False)

                    ' Si la PN a une alternate
                    If Converter.ConvertDBNull(dtSQL.Tables(0).Rows(i).Item("IDREF2"), 0) <> 0 Then
                        ' Within a group, the first row's alternate is added here, right after its
                        ' main line.
                        ReDim Preserve Lignes(Lignes.GetUpperBound(0) + 1)
                        Lignes(Lignes.GetUpperBound(0)) = New CLignePO
                        IndexPN = Lignes.GetUpperBound(0)

                        Lignes(IndexPN).IDPN = CInt(Converter.ConvertDBNull(dtSQL.Tables(0).Rows(i).Item("IDREF2"), 0))
                        Lignes(IndexPN).PN = CStr(Converter.ConvertDBNull(dtSQL.Tables(0).Rows(i).Item("PN2"), ""))
                        Lignes(IndexPN).Description = CStr(Converter.ConvertDBNull(dtSQL.Tables(0).Rows(i).Item("DESC2"), ""))
                        Lignes(IndexPN).TypeInterchange = CStr(Converter.ConvertDBNull(dtSQL.Tables(0).Rows(i).Item("TYPEINTERCHANGE"), ""))
                        Lignes(IndexPN).RangParent = CInt(Converter.ConvertDBNull(dtSQL.Tables(0).Rows(i).Item("IDREF1"), 0))
                        Lignes(IndexPN).Kit = CBool(Converter.ConvertDBNull(dtSQL.Tables(0).Rows(i).Item("KIT2"), False))

                        Lignes(IndexPN).setAccesBD(Me.dbAccess)
                        Lignes(IndexPN).getStockUOM()
                        Lignes(IndexPN).getCaracteristiques(False)

                        ' Only this first alternate inherits IDUOM from the main line just before
                        ' it. Alternates added by the other branch keep their default IDUOM.
                        Lignes(IndexPN).IDUOM = Lignes(IndexPN - 1).IDUOM
                    End If

                End If
            Next
        End If
    End Sub

	''' <summary>
	''' Returns "NUMDOC (CODE NOM)" as one scalar. The INNER JOIN yields no row when the supplier
	''' record is missing.
	''' </summary>
	Public Function getNumeroPO() As String
		Return CStr(Me.dbAccess.executeRequeteSelectUnique("SELECT CMDFOUR.NUMDOC + ' (' + TIERS.CODE + ' ' + TIERS.NOM  + ')' FROM CMDFOUR INNER JOIN TIERS ON TIERS.IDTIERS = CMDFOUR.IDFOUR WHERE IDCMDFOUR = " & IDPO))
	End Function

	''' <summary>
	''' A minimal line load holding line ID, part, reception depot and selection, which is enough
	''' for del to delete lines and recompute stock. With zero rows Lignes is left unchanged. The
	''' Function has no declared type and returns Nothing.
	''' </summary>
	Function getIDLignes()

		Dim dtSQL As New DataSet

		dtSQL = dbAccess.executeRequeteSelect("SELECT IDLGNCMDFOUR, IDREF, IDDEPOTRECE, SELECTION FROM LGNCMDFOUR WHERE IDCMDFOUR = " & IDPO)

		With dtSQL
			If .Tables(0).Rows.Count > 0 Then

				ReDim Lignes(.Tables(0).Rows.Count - 1)

				For i As Integer = 0 To (.Tables(0).Rows.Count - 1)

					Lignes(i) = New CLignePO
					Lignes(i).IDLigne = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDLGNCMDFOUR"), 0))
					Lignes(i).IDPN = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDREF"), 0))
					Lignes(i).IDDepotReception = CInt(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("IDDEPOTRECE"), 0))
					Lignes(i).Selection = CBool(Converter.ConvertDBNull(.Tables(0).Rows(i).Item("SELECTION"), 0))

				Next

			End If
		End With

		dtSQL = Nothing
	End Function

	''' <summary>
	''' Every text value in this class's SQL is wrapped in double quotes, which SQL Server reads as
	''' string literals only with QUOTED_IDENTIFIER OFF. Doubling each embedded double quote keeps
	''' the value inside its literal: 12" PIPE becomes 12"" PIPE. Nothing passes through, and
	''' StringBuilder.Append then adds nothing, which gives an empty literal.
	''' </summary>
	Private Shared Function EchapperTexte(ByVal valeur As String) As String
		If valeur Is Nothing Then
			Return Nothing
		End If
		Return valeur.Replace("""", """""")
	End Function

	''' <summary>
	''' Inserts a new order in this order of steps: number allocation or duplicate check, CMDFOUR
	''' row, one INFOSCMDFOUR row, then billing, delivery and forwarder updates, lines, stock
	''' recalculation, contacts and the send record. It returns the new IDPO.
	''' </summary>
	Public Function save(ByVal IDUser As Integer, Optional ByVal RecalculerStock As Boolean = True) As Integer

		Dim IDInfosCmdFour, IDTypeCmd As Integer

		Dim dtSQL As DataSet
		Dim FormatCompteur As CDocType

		' With no number set, the next number is drawn from the format configured for
		' "ORD"/"BD_PO" at this site. Rows(0) throws when no format exists for the site. A number
		' supplied by the caller must not already exist in CMDFOUR.
		If Numero Is Nothing Then

			FormatCompteur = New CDocType
			FormatCompteur.setDBAccess(dbAccess)

			dtSQL = FormatCompteur.getFormatSubTypeDoc("ORD", "BD_PO", Me.IDSite)
			IDFormat = CInt(dtSQL.Tables(0).Rows(0).Item("IDFORMAT"))
			Numero = FormatCompteur.getNextDocNumber(IDFormat, False)
			dtSQL = Nothing

		Else

			' DejaPresent overwrites the shared StringBuilder, which is safe only because the
			' builder is recreated before the next statement is assembled.
			If DejaPresent() Then
				Throw New DuplicateNameException
			End If

		End If

		' The order type is looked up by its label each time rather than held as a constant.
		IDTypeCmd = CInt(dbAccess.executeRequeteSelectUnique("SELECT IDTYPECMD FROM TYPECMD WHERE LIBELLE = 'ACH'"))

		Tool.setAccesBD(Me.dbAccess)

		' IDPO is always replaced by a new key, so calling save twice on one object inserts two
		' separate orders.
		IDPO = Tool.getFirstID("CMDFOUR", "IDCMDFOUR")

		' A non-zero IDNumDoc reuses the existing NUMDOC row instead of inserting one.
		If IDNumDoc = 0 Then

			' NUMDOC takes its key from getFirstID, just as the CMDFOUR key did.
			IDNumDoc = Tool.getFirstID("NUMDOC", "IDNUMDOC")

			StringBuilder = New StringBuilder
			StringBuilder.Append("INSERT INTO NUMDOC(IDNUMDOC, IDFORMAT, LIBELLE, [USER], DATE, idsoustypedoc) VALUES(").Append(IDNumDoc).Append(", ").Append(IDFormat).Append(", """).Append(EchapperTexte(Numero)).Append(""", ").Append(IDUser).Append(", """).Append(System.DateTime.Now).Append(""", " & 4 & ")") ' idsoustypedoc = po
			dbAccess.executeRequeteAction(StringBuilder.ToString)

		End If

        ' Statement is built as INSERT ... SELECT from UTILISATEUR so it can copy the user's MAIL
        ' column. If IDUser matches no user, no order row is inserted, yet the following steps
        ' still run with the new IDPO.
        StringBuilder = New StringBuilder
        StringBuilder.Append("INSERT INTO CMDFOUR(IDCMDFOUR, IDTYPE, IDCRITICITE, IDFOUR, IDSTATUT, IDOPSTATUT, IDNUMDOC, ")
		StringBuilder.Append("NUMDOC, COMMENTAIRE, REFFOUR, ")
		StringBuilder.Append("DATECMD, DATEECH, DATELIMITE, DATECLOT, DATEACCRECE, OPERATEUR, MAILOPERATEUR, IDSITE, IDMODEPAIEMENT, ")
		StringBuilder.Append("IDDELAISPAIEMENT, IDTVA, IDDEVISE, ")
		StringBuilder.Append("ACCUSERECE, DROPSHIPMENT, [USER], DATE) SELECT ")

		StringBuilder.Append(IDPO).Append(", ")
		StringBuilder.Append(IDTypeCmd).Append(", ")
		StringBuilder.Append(IDCriticite).Append(", ")
		StringBuilder.Append(IDFournisseur).Append(", ")
		StringBuilder.Append(InfosStatut.IDStatut).Append(", ")
		StringBuilder.Append(InfosStatut.IDOperateur).Append(", ")
		StringBuilder.Append(IDNumDoc).Append(", """)
		StringBuilder.Append(EchapperTexte(Numero)).Append(""", """)
		StringBuilder.Append(EchapperTexte(Commentaire)).Append(""", """)
		StringBuilder.Append(EchapperTexte(RefFournisseur)).Append(""", """)
		' StringBuilder.Append(DateTime) formats with the current culture, so the database must
		' accept that culture's date format. The same holds for every date written in this class.
		StringBuilder.Append(DateCmd).Append(""", ")
		' MinValue dates become NULL. See the field comment on the dates.
		If Not DateEcheance = Date.MinValue Then
			StringBuilder.Append("""").Append(DateEcheance).Append(""", ")
		Else
			StringBuilder.Append("NULL, ")
		End If
		If Not DateLimite = Date.MinValue Then
			StringBuilder.Append("""").Append(DateLimite).Append(""", ")
		Else
			StringBuilder.Append("NULL, ")
		End If
		If Not DateACloturerAvant = Date.MinValue Then
			StringBuilder.Append("""").Append(DateACloturerAvant).Append(""", ")
		Else
			StringBuilder.Append("NULL, ")
		End If
		If Not DateAccRece = Date.MinValue Then
			StringBuilder.Append("""").Append(DateAccRece).Append(""", ")
		Else
			StringBuilder.Append("NULL, ")
		End If
		StringBuilder.Append("""")
		StringBuilder.Append(EchapperTexte(Operateur)).Append(""", ")
		' An unquoted column name taken from UTILISATEUR through the SELECT, stored into
		' MAILOPERATEUR.
		StringBuilder.Append("MAIL").Append(", ")
		StringBuilder.Append(IDSite).Append(", ")
		StringBuilder.Append(IDModePaiement).Append(", ")
		StringBuilder.Append(IDDelaisPaiement).Append(", ")
		StringBuilder.Append(IDTVA).Append(", ")
		StringBuilder.Append(IDDevise).Append(", ")
		' Convert.ToSingle turns True into 1 and False into 0 for the bit-like columns.
		StringBuilder.Append(Convert.ToSingle(AccuseReception)).Append(", ")
		StringBuilder.Append(Convert.ToSingle(DropShipment)).Append(", ")
        ' The FROM and WHERE at the end make this INSERT ... SELECT produce one row for an
        ' existing user.
        StringBuilder.Append(IDUser).Append(", """).Append(DateTime.Now).Append(""" FROM UTILISATEUR WHERE IDUTILISATEUR = ").Append(IDUser)

        dbAccess.executeRequeteAction(StringBuilder.ToString)

		' The INFOSCMDFOUR row must exist before the coordinate and forwarder UPDATEs, because
		' those only match existing rows by IDCMDFOUR.
		IDInfosCmdFour = Tool.getFirstID("INFOSCMDFOUR", "IDINFOSCMDFOUR")

		StringBuilder = New StringBuilder
		StringBuilder.Append("INSERT INTO INFOSCMDFOUR(IDINFOSCMDFOUR, IDCMDFOUR, [USER], DATE) VALUES(")
		StringBuilder.Append(IDInfosCmdFour).Append(", ")
		StringBuilder.Append(IDPO).Append(", ")
		StringBuilder.Append(IDUser).Append(", """)
		StringBuilder.Append(DateTime.Now).Append(""")")
		dbAccess.executeRequeteAction(StringBuilder.ToString)

		' Coordonnees de facturation
		If Not CoordFact Is Nothing Then
			' Billing columns are written only when CoordFact is not Nothing. It starts as an
			' empty object, so by default empty strings and country 0 are written.
			StringBuilder = New StringBuilder
			StringBuilder.Append("UPDATE INFOSCMDFOUR SET ")
			StringBuilder.Append("FNOMSITE = """).Append(EchapperTexte(CoordFact.NomSite)).Append(""", ")
			StringBuilder.Append("FADRESSE1 = """).Append(EchapperTexte(CoordFact.Adresse1)).Append(""", ")
			StringBuilder.Append("FADRESSE2 = """).Append(EchapperTexte(CoordFact.Adresse2)).Append(""", ")
			StringBuilder.Append("FADRESSE3 = """).Append(EchapperTexte(CoordFact.Adresse3)).Append(""", ")
			StringBuilder.Append("FZC = """).Append(EchapperTexte(CoordFact.ZC)).Append(""", ")
			StringBuilder.Append("FVILLE = """).Append(EchapperTexte(CoordFact.Ville)).Append(""", ")
			StringBuilder.Append("FETAT = """).Append(EchapperTexte(CoordFact.Etat)).Append(""", ")
			StringBuilder.Append("FIDPAYS = ").Append(CoordFact.IDPays).Append(", ")
			StringBuilder.Append("FTEL = """).Append(EchapperTexte(CoordFact.Tel)).Append(""", ")
			StringBuilder.Append("FFAX = """).Append(EchapperTexte(CoordFact.Fax)).Append(""", ")
			StringBuilder.Append("FMAIL = """).Append(EchapperTexte(CoordFact.Mail)).Append(""", ")
			StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
			StringBuilder.Append("[DATE] = """).Append(DateTime.Now).Append(""" ")
			StringBuilder.Append("WHERE IDCMDFOUR = ").Append(IDPO)

			dbAccess.executeRequeteAction(StringBuilder.ToString)
		End If

		' Coordonnees de livraison
		If Not CoordLiv Is Nothing Then
			' Same rule for the delivery columns with CoordLiv.
			StringBuilder = New StringBuilder
			StringBuilder.Append("UPDATE INFOSCMDFOUR SET ")
			StringBuilder.Append("LNOMSITE = """).Append(EchapperTexte(CoordLiv.NomSite)).Append(""", ")
			StringBuilder.Append("LADRESSE1 = """).Append(EchapperTexte(CoordLiv.Adresse1)).Append(""", ")
			StringBuilder.Append("LADRESSE2 = """).Append(EchapperTexte(CoordLiv.Adresse2)).Append(""", ")
			StringBuilder.Append("LADRESSE3 = """).Append(EchapperTexte(CoordLiv.Adresse3)).Append(""", ")
			StringBuilder.Append("LZC = """).Append(EchapperTexte(CoordLiv.ZC)).Append(""", ")
			StringBuilder.Append("LVILLE = """).Append(EchapperTexte(CoordLiv.Ville)).Append(""", ")
			StringBuilder.Append("LETAT = """).Append(EchapperTexte(CoordLiv.Etat)).Append(""", ")
			StringBuilder.Append("LIDPAYS = ").Append(CoordLiv.IDPays).Append(", ")
			StringBuilder.Append("LTEL = """).Append(EchapperTexte(CoordLiv.Tel)).Append(""", ")
			StringBuilder.Append("LFAX = """).Append(EchapperTexte(CoordLiv.Fax)).Append(""", ")
			StringBuilder.Append("LMAIL = """).Append(EchapperTexte(CoordLiv.Mail)).Append(""", ")
			StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
			StringBuilder.Append("[DATE] = """).Append(DateTime.Now).Append(""" ")
			StringBuilder.Append("WHERE IDCMDFOUR = ").Append(IDPO)

			dbAccess.executeRequeteAction(StringBuilder.ToString)
		End If

		' Company A or B
		If Transitaire.IDTransitaire <> 0 Then
			' -1 blanks every forwarder column and sets [USER] to 0. Any other non-zero value
			' writes Transitaire.Coord, which must not be Nothing in that case.
			If Transitaire.IDTransitaire <> -1 Then
				StringBuilder = New StringBuilder
				StringBuilder.Append("UPDATE INFOSCMDFOUR SET ")
				StringBuilder.Append("IDTRANSITAIRE = ").Append(Transitaire.IDTransitaire).Append(", ")
				StringBuilder.Append("IDCOMPTE = ").Append(Transitaire.IDCompte).Append(", ")
				StringBuilder.Append("TNOMSITE = """).Append(EchapperTexte(Transitaire.Coord.NomSite)).Append(""", ")
				StringBuilder.Append("TADRESSE1 = """).Append(EchapperTexte(Transitaire.Coord.Adresse1)).Append(""", ")
				StringBuilder.Append("TADRESSE2 = """).Append(EchapperTexte(Transitaire.Coord.Adresse2)).Append(""", ")
				StringBuilder.Append("TADRESSE3 = """).Append(EchapperTexte(Transitaire.Coord.Adresse3)).Append(""", ")
				StringBuilder.Append("TZC = """).Append(EchapperTexte(Transitaire.Coord.ZC)).Append(""", ")
				StringBuilder.Append("TVILLE = """).Append(EchapperTexte(Transitaire.Coord.Ville)).Append(""", ")
				StringBuilder.Append("TETAT = """).Append(EchapperTexte(Transitaire.Coord.Etat)).Append(""", ")
				StringBuilder.Append("TIDPAYS = ").Append(Transitaire.Coord.IDPays).Append(", ")
				StringBuilder.Append("TTEL = """).Append(EchapperTexte(Transitaire.Coord.Tel)).Append(""", ")
				StringBuilder.Append("TFAX = """).Append(EchapperTexte(Transitaire.Coord.Fax)).Append(""", ")
				StringBuilder.Append("TMAIL = """).Append(EchapperTexte(Transitaire.Coord.Mail)).Append(""", ")
				StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
				StringBuilder.Append("[DATE] = """).Append(DateTime.Now).Append(""" ")
				StringBuilder.Append("WHERE IDCMDFOUR = ").Append(IDPO)
				dbAccess.executeRequeteAction(StringBuilder.ToString)
			Else
				StringBuilder = New StringBuilder
				StringBuilder.Append("UPDATE INFOSCMDFOUR SET ")
				StringBuilder.Append("IDTRANSITAIRE = 0, ")
				StringBuilder.Append("IDCOMPTE = 0, ")
				StringBuilder.Append("TNOMSITE = """", ")
				StringBuilder.Append("TADRESSE1 = """", ")
				StringBuilder.Append("TADRESSE2 = """", ")
				StringBuilder.Append("TADRESSE3 = """", ")
				StringBuilder.Append("TZC = """", ")
				StringBuilder.Append("TVILLE = """", ")
				StringBuilder.Append("TETAT = """", ")
				StringBuilder.Append("TIDPAYS = 0, ")
				StringBuilder.Append("TTEL = """", ")
				StringBuilder.Append("TFAX = """", ")
				StringBuilder.Append("TMAIL = """", ")
				StringBuilder.Append("[USER] = 0, ")
				StringBuilder.Append("[DATE] = """).Append(DateTime.Now).Append(""" ")
				StringBuilder.Append("WHERE IDCMDFOUR = ").Append(IDPO)
				dbAccess.executeRequeteAction(StringBuilder.ToString)
			End If
		End If

		' Lines are written before majStock so that the stock procedure runs after the lines reach
		' the database. New lines get their IDLigne from CLignePO.save.
		enregistreLignes(IDUser)

		' Stock is recalculated only for orders saved at Validée or beyond, and only when the
		' caller did not opt out.
		If RecalculerStock AndAlso InfosStatut.IDStatut >= Constantes.Statut.PO.Validée Then
			majStock(InfosStatut.IDStatut >= Constantes.Statut.PO.Validée, Nothing, False)
		End If

		' Contacts are written after the lines here, but before the lines in modify. The two steps
		' touch different tables.
		enregistreContacts(IDUser)

		' Records a send only if InfosEnvoi.IDOperateur is non-zero.
		EnregistreInfosEnvoi(InfosEnvoi, IDPO)

		Return IDPO

	End Function

	''' <summary>
	''' Updates an existing order in this sequence: read the previous status, snapshot the stored
	''' lines, rewrite the header and INFOSCMDFOUR, save contacts and lines, record the send,
	''' refresh reminders, and finally recompute stock when the order is or was validated.
	''' </summary>
	Public Sub modify(ByVal IDUser As Integer, Optional ByVal RecalculerStock As Boolean = True)
		' Stays an empty table when RecalculerStock is False, since the snapshot is only taken
		' when stock will be recalculated.
		Dim DTInfosAncLignes As New DataTable
		Dim ancEtatPO As Integer

		' Sauvegarde de l'ancien état du PO
		ancEtatPO = CInt(dbAccess.executeRequeteSelectUnique("SELECT IDSTATUT FROM CMDFOUR WHERE IDCMDFOUR = " & IDPO))
		' Cases, with V meaning Validée. Old below V and new at or above V: stock recalculated,
		' new state valid. Old at or above V and new below V: recalculated, new state not valid.
		' Both at or above V: recalculated, old and new valid. Both below V: all flags stay False
		' and stock is left alone.
		Dim ancEtatPOValide, nouvEtatPOValide, nouvEtatPORestValide As Boolean
		If RecalculerStock Then
			' PO validé ?
			If ancEtatPO < Constantes.Statut.PO.Validée And Me.InfosStatut.IDStatut >= Constantes.Statut.PO.Validée Then 'si ancien état < Valide (32) et nouvel état => Valide
				' The order moves into the validated range.
				nouvEtatPOValide = True
				nouvEtatPORestValide = True
			ElseIf ancEtatPO >= Constantes.Statut.PO.Validée And Me.InfosStatut.IDStatut < Constantes.Statut.PO.Validée Then 'si ancien état=>Valide et nouvel état <Valide
				' The order drops back below validation but stock must still be recomputed.
				nouvEtatPOValide = False
				nouvEtatPORestValide = True
			ElseIf ancEtatPO >= Constantes.Statut.PO.Validée And Me.InfosStatut.IDStatut >= Constantes.Statut.PO.Validée Then 'ancien etat => Valide et nouvel etat => Valide
				' Validated before and after, so ancEtatPOValide is also set.
				nouvEtatPOValide = True
				ancEtatPOValide = True
				nouvEtatPORestValide = True
			End If
			' The snapshot is taken before enregistreLignes rewrites the lines, so it holds the
			' stored state from before this modify call.
			DTInfosAncLignes = dbAccess.executeRequeteSelect("SELECT SELECTION, IDLGNCMDFOUR, IDDEPOTRECE, IDREF, QTE, IDUOM FROM LGNCMDFOUR WHERE IDCMDFOUR = " & IDPO).Tables(0).Copy
		End If

		' Sauvegarde des modifications
		If IDNumDoc = 0 Then
			' Same NUMDOC insertion as save, followed by advancing the counter of IDFormat for
			' formats whose INCREMENT is not empty.
			Tool.setAccesBD(Me.dbAccess)
			IDNumDoc = Tool.getFirstID("NUMDOC", "IDNUMDOC")
			StringBuilder = New StringBuilder
			StringBuilder.Append("INSERT INTO NUMDOC(IDNUMDOC, IDFORMAT, LIBELLE, [USER], DATE, idsoustypedoc) VALUES(").Append(IDNumDoc).Append(", ").Append(IDFormat).Append(", """).Append(EchapperTexte(Numero)).Append(""", ").Append(IDUser).Append(", """).Append(System.DateTime.Now).Append(""", " & 4 & ")") 'idsoustypedoc = po
			dbAccess.executeRequeteAction(StringBuilder.ToString)

			StringBuilder = New StringBuilder
			' Only formats with a non-empty INCREMENT advance. Others keep their VALEUR.
			StringBuilder.Append("UPDATE FORMATTYPECOMPTEUR SET VALEUR = VALEUR + INCREMENT WHERE INCREMENT <> '' AND IDFORMAT = ").Append(IDFormat)
			dbAccess.executeRequeteAction(StringBuilder.ToString)
		End If
		' DROPSHIPMENT and MAILOPERATEUR are not part of this UPDATE, so they keep the values
		' written at insert time.
		StringBuilder = New StringBuilder
		StringBuilder.Append("UPDATE CMDFOUR SET ")
		StringBuilder.Append("IDCRITICITE = ").Append(IDCriticite).Append(", ")
		StringBuilder.Append("IDSTATUT = ").Append(InfosStatut.IDStatut).Append(", ")
		StringBuilder.Append("IDOPSTATUT = ").Append(InfosStatut.IDOperateur).Append(", ")
		StringBuilder.Append("IDMODEPAIEMENT = ").Append(IDModePaiement).Append(", ")
		StringBuilder.Append("IDDELAISPAIEMENT = ").Append(IDDelaisPaiement).Append(", ")
		StringBuilder.Append("IDTVA = ").Append(IDTVA).Append(", ")
		StringBuilder.Append("IDFOUR = ").Append(IDFournisseur).Append(", ")
		StringBuilder.Append("IDDEVISE = ").Append(IDDevise).Append(", ")
		StringBuilder.Append("IDNUMDOC = ").Append(IDNumDoc).Append(", ")
		StringBuilder.Append("IDSITE = ").Append(IDSite).Append(", ")
		StringBuilder.Append("NUMDOC = """).Append(EchapperTexte(Numero)).Append(""", ")
		StringBuilder.Append("OPERATEUR = """).Append(EchapperTexte(Operateur)).Append(""", ")
		StringBuilder.Append("COMMENTAIRE = """).Append(EchapperTexte(Commentaire)).Append(""", ")
		StringBuilder.Append("REFFOUR = """).Append(EchapperTexte(RefFournisseur)).Append(""", ")
		StringBuilder.Append("DATECMD = """).Append(DateCmd).Append(""", ")
		' Same MinValue-to-NULL rule as save.
		If Not DateEcheance = Date.MinValue Then
			StringBuilder.Append("DATEECH = """).Append(DateEcheance).Append(""", ")
		Else
			StringBuilder.Append("DATEECH = NULL,")
		End If
		If Not DateLimite = Date.MinValue Then
			StringBuilder.Append("DATELIMITE = """).Append(DateLimite).Append(""", ")
		Else
			StringBuilder.Append("DATELIMITE = NULL,")
		End If
		If Not DateACloturerAvant = Date.MinValue Then
			StringBuilder.Append("DATECLOT = """).Append(DateACloturerAvant).Append(""", ")
		Else
			StringBuilder.Append("DATECLOT = NULL,")
		End If
		If Not DateAccRece = Date.MinValue Then
			StringBuilder.Append("DATEACCRECE = """).Append(DateAccRece).Append(""", ")
		Else
			StringBuilder.Append("DATEACCRECE = NULL,")
		End If
		' A Boolean becomes 1 or 0 through Convert.ToSingle.
		StringBuilder.Append("ACCUSERECE = ").Append(Convert.ToSingle(AccuseReception)).Append(", ")
		StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
		StringBuilder.Append("[DATE] = """).Append(DateTime.Now).Append(""" ")
		StringBuilder.Append("WHERE IDCMDFOUR = ").Append(IDPO)

		dbAccess.executeRequeteAction(StringBuilder.ToString)

		' Coordonnees de facturation
		If Not CoordFact Is Nothing Then
			' Billing coordinates are overwritten in full whenever CoordFact is set.
			StringBuilder = New StringBuilder
			StringBuilder.Append("UPDATE INFOSCMDFOUR SET ")
			StringBuilder.Append("FNOMSITE = """).Append(EchapperTexte(CoordFact.NomSite)).Append(""", ")
			StringBuilder.Append("FADRESSE1 = """).Append(EchapperTexte(CoordFact.Adresse1)).Append(""", ")
			StringBuilder.Append("FADRESSE2 = """).Append(EchapperTexte(CoordFact.Adresse2)).Append(""", ")
			StringBuilder.Append("FADRESSE3 = """).Append(EchapperTexte(CoordFact.Adresse3)).Append(""", ")
			StringBuilder.Append("FZC = """).Append(EchapperTexte(CoordFact.ZC)).Append(""", ")
			StringBuilder.Append("FVILLE = """).Append(EchapperTexte(CoordFact.Ville)).Append(""", ")
			StringBuilder.Append("FETAT = """).Append(EchapperTexte(CoordFact.Etat)).Append(""", ")
			StringBuilder.Append("FIDPAYS = ").Append(CoordFact.IDPays).Append(", ")
			StringBuilder.Append("FTEL = """).Append(EchapperTexte(CoordFact.Tel)).Append(""", ")
			StringBuilder.Append("FFAX = """).Append(EchapperTexte(CoordFact.Fax)).Append(""", ")
			StringBuilder.Append("FMAIL = """).Append(EchapperTexte(CoordFact.Mail)).Append(""", ")
			StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
			StringBuilder.Append("[DATE] = """).Append(DateTime.Now).Append(""" ")
			StringBuilder.Append("WHERE IDCMDFOUR = ").Append(IDPO)
			dbAccess.executeRequeteAction(StringBuilder.ToString)
		End If

		' Coordonnees de livraison
		If Not CoordLiv Is Nothing Then
			StringBuilder = New StringBuilder
			StringBuilder.Append("UPDATE INFOSCMDFOUR SET ")
			StringBuilder.Append("LNOMSITE = """).Append(EchapperTexte(CoordLiv.NomSite)).Append(""", ")
			StringBuilder.Append("LADRESSE1 = """).Append(EchapperTexte(CoordLiv.Adresse1)).Append(""", ")
			StringBuilder.Append("LADRESSE2 = """).Append(EchapperTexte(CoordLiv.Adresse2)).Append(""", ")
			StringBuilder.Append("LADRESSE3 = """).Append(EchapperTexte(CoordLiv.Adresse3)).Append(""", ")
			StringBuilder.Append("LZC = """).Append(EchapperTexte(CoordLiv.ZC)).Append(""", ")
			StringBuilder.Append("LVILLE = """).Append(EchapperTexte(CoordLiv.Ville)).Append(""", ")
			StringBuilder.Append("LETAT = """).Append(EchapperTexte(CoordLiv.Etat)).Append(""", ")
			StringBuilder.Append("LIDPAYS = ").Append(CoordLiv.IDPays).Append(", ")
			StringBuilder.Append("LTEL = """).Append(EchapperTexte(CoordLiv.Tel)).Append(""", ")
			StringBuilder.Append("LFAX = """).Append(EchapperTexte(CoordLiv.Fax)).Append(""", ")
			StringBuilder.Append("LMAIL = """).Append(EchapperTexte(CoordLiv.Mail)).Append(""", ")
			StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
			StringBuilder.Append("[DATE] = """).Append(DateTime.Now).Append(""" ")
			StringBuilder.Append("WHERE IDCMDFOUR = ").Append(IDPO)
			dbAccess.executeRequeteAction(StringBuilder.ToString)
		End If

		' Company A or B
		If Transitaire.IDTransitaire <> 0 Then
			' Same three-way forwarder rule as save: 0 leaves it, -1 clears it, anything else
			' writes it.
			If Transitaire.IDTransitaire <> -1 Then
				StringBuilder = New StringBuilder
				StringBuilder.Append("UPDATE INFOSCMDFOUR SET ")
				StringBuilder.Append("IDTRANSITAIRE = ").Append(Transitaire.IDTransitaire).Append(", ")
				StringBuilder.Append("IDCOMPTE = ").Append(Transitaire.IDCompte).Append(", ")
				StringBuilder.Append("TNOMSITE = """).Append(EchapperTexte(Transitaire.Coord.NomSite)).Append(""", ")
				StringBuilder.Append("TADRESSE1 = """).Append(EchapperTexte(Transitaire.Coord.Adresse1)).Append(""", ")
				StringBuilder.Append("TADRESSE2 = """).Append(EchapperTexte(Transitaire.Coord.Adresse2)).Append(""", ")
				StringBuilder.Append("TADRESSE3 = """).Append(EchapperTexte(Transitaire.Coord.Adresse3)).Append(""", ")
				StringBuilder.Append("TZC = """).Append(EchapperTexte(Transitaire.Coord.ZC)).Append(""", ")
				StringBuilder.Append("TVILLE = """).Append(EchapperTexte(Transitaire.Coord.Ville)).Append(""", ")
				StringBuilder.Append("TETAT = """).Append(EchapperTexte(Transitaire.Coord.Etat)).Append(""", ")
				StringBuilder.Append("TIDPAYS = ").Append(Transitaire.Coord.IDPays).Append(", ")
				StringBuilder.Append("TTEL = """).Append(EchapperTexte(Transitaire.Coord.Tel)).Append(""", ")
				StringBuilder.Append("TFAX = """).Append(EchapperTexte(Transitaire.Coord.Fax)).Append(""", ")
				StringBuilder.Append("TMAIL = """).Append(EchapperTexte(Transitaire.Coord.Mail)).Append(""", ")
				StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
				StringBuilder.Append("[DATE] = """).Append(DateTime.Now).Append(""" ")
				StringBuilder.Append("WHERE IDCMDFOUR = ").Append(IDPO)
				dbAccess.executeRequeteAction(StringBuilder.ToString)
			Else
				StringBuilder = New StringBuilder
				StringBuilder.Append("UPDATE INFOSCMDFOUR SET ")
				StringBuilder.Append("IDTRANSITAIRE = 0, ")
				StringBuilder.Append("IDCOMPTE = 0, ")
				StringBuilder.Append("TNOMSITE = """", ")
				StringBuilder.Append("TADRESSE1 = """", ")
				StringBuilder.Append("TADRESSE2 = """", ")
				StringBuilder.Append("TADRESSE3 = """", ")
				StringBuilder.Append("TZC = """", ")
				StringBuilder.Append("TVILLE = """", ")
				StringBuilder.Append("TETAT = """", ")
				StringBuilder.Append("TIDPAYS = 0, ")
				StringBuilder.Append("TTEL = """", ")
				StringBuilder.Append("TFAX = """", ")
				StringBuilder.Append("TMAIL = """", ")
				StringBuilder.Append("[USER] = 0, ")
				StringBuilder.Append("[DATE] = """).Append(DateTime.Now).Append(""" ")
				StringBuilder.Append("WHERE IDCMDFOUR = ").Append(IDPO)
				dbAccess.executeRequeteAction(StringBuilder.ToString)
			End If
		End If

		' Contacts are written before the lines here. Each contact is handled on its own, so the
		' order does not affect the result.
		enregistreContacts(IDUser)
		enregistreLignes(IDUser)

		EnregistreInfosEnvoi(InfosEnvoi, IDPO)
        ' Runs after the lines are saved, so the reminder procedure works from the order's current
        ' lines.
        UpdateReminder()

        ' Stock is touched only when one of the three validation cases above applied.
        If nouvEtatPORestValide Then
			' Runs last so the recalculation sees the lines as rewritten by enregistreLignes.
			Me.majStock(nouvEtatPOValide, DTInfosAncLignes, ancEtatPOValide)
		End If
	End Sub

    ''' <summary>
    ''' Depends on m_intersite, which only getInfosPO sets. An object not loaded through it always
    ''' runs the procedure.
    ''' </summary>
    Public Sub UpdateReminder()
        If m_intersite Then
            'Le reminder n'est pas géré pour les pos intersites actuellement
        Else
            Execute_UpdateReminder(dbAccess, Me.IDPO)
        End If
    End Sub

    ''' <summary>
    ''' A shared entry point so callers without a loaded CPO can refresh one order's reminders. The
    ''' key is appended from an Integer, so only digits reach the EXEC text.
    ''' </summary>
    Public Shared Sub Execute_UpdateReminder(ByVal dbAccess As DRADEREX_DBTools.CDBAccess, ByVal idPO As Integer)
        dbAccess.executeRequeteAction("EXEC UPDATE_REMINDER " + idPO.ToString)
    End Sub

	''' <summary>
	''' Each line decides its own fate. An IDPN of 0 deletes the line, a zero IDLigne inserts it
	''' under IDPO, and anything else updates it. All lines share this object's connection.
	''' </summary>
	Private Sub enregistreLignes(ByVal IDUser As Integer)

		If Not Lignes Is Nothing Then

			For i As Integer = 0 To Lignes.GetUpperBound(0)

				Lignes(i).setAccesBD(dbAccess)

				If Lignes(i).IDPN = 0 Then

					' Zeroing IDPN is how callers, and del, mark a line for removal.
					Lignes(i).del()

				Else

					If Not Lignes(i).IDLigne = 0 Then
						Lignes(i).modify(IDUser)
					Else
						Lignes(i).save(IDPO, IDUser)
					End If

				End If

			Next

		End If

	End Sub

	''' <summary>
	''' Refuses to delete when Tool.DejaUtilise reports references and returns that list. With
	''' flagDelDetectedFromLigne True the lines and stock are skipped, and only the send history,
	''' INFOSCMDFOUR, contacts and the order row are removed.
	''' </summary>
	Public Function del(Optional ByVal flagDelDetectedFromLigne As Boolean = False) As ArrayList

		Dim DejaUtilisee As ArrayList
		Dim DTInfosAncLignes As New DataTable

		Tool.setAccesBD(Me.dbAccess)

		' DejaUtilise works from the order key and the table name.
		DejaUtilisee = Tool.DejaUtilise(IDPO, "CMDFOUR")

		If DejaUtilisee.Count > 0 Then
			Return DejaUtilisee
		End If

		If flagDelDetectedFromLigne = False Then

			' Lines are reloaded from the database, so lines held only in memory are not deleted
			' and stored ones are.
			getIDLignes()

			If Not Lignes Is Nothing Then

				' The snapshot of the lines is taken before they are deleted, as modify does.
				DTInfosAncLignes = dbAccess.executeRequeteSelect("SELECT SELECTION, IDLGNCMDFOUR, IDDEPOTRECE, IDREF, QTE, IDUOM FROM LGNCMDFOUR WHERE IDCMDFOUR = " & IDPO).Tables(0).Copy
				For i As Integer = 0 To Lignes.GetUpperBound(0)
					Lignes(i).IDPN = 0
					Lignes(i).setAccesBD(dbAccess)
					Lignes(i).del()
				Next

				' Runs after the lines are gone, and reads the status fresh from the database
				' rather than from InfosStatut.
				majStock(dbAccess.executeRequeteSelectUnique("SELECT IDSTATUT FROM CMDFOUR  WHERE IDCMDFOUR = " & Me.IDPO) >= Constantes.Statut.PO.Validée, DTInfosAncLignes, False)
			End If
		End If


		' Child rows are deleted before CMDFOUR, which keeps the order row until last.
		dbAccess.executeRequeteAction("DELETE FROM INFOSENVOICMDFOUR WHERE IDCMDFOUR = " & IDPO)
		dbAccess.executeRequeteAction("DELETE FROM INFOSCMDFOUR WHERE IDCMDFOUR = " & IDPO)
		dbAccess.executeRequeteAction("DELETE FROM CONTACTCMDFOUR WHERE IDCMDFOUR = " & IDPO)
		dbAccess.executeRequeteAction("DELETE FROM CMDFOUR WHERE IDCMDFOUR = " & IDPO)

	End Function

	''' <summary>
	''' Visual Basic compares a Nothing string as equal to "", so an empty Nom also deletes the
	''' contact. Updated contacts keep their IDTIERS and IDCMDFOUR, because the UPDATE does not list
	''' them.
	''' </summary>
	Protected Sub enregistreContacts(ByVal IDUser As Integer)

		If Not Contact Is Nothing Then

			For i As Integer = 0 To Contact.GetUpperBound(0)

				Contact(i).setAccesBD(dbAccess)

				' A new contact with an empty name still issues a DELETE for IDCONTACT 0 instead
				' of being inserted.
				If Contact(i).Nom = Nothing Then

					dbAccess.executeRequeteAction("DELETE FROM CONTACTCMDFOUR WHERE IDCONTACT = " & Contact(i).IDContact)

				Else

					' A non-zero IDContact means the contact already exists, so its row is updated
					' in place.
					If Not Contact(i).IDContact = 0 Then

						StringBuilder = New StringBuilder
						StringBuilder.Append("UPDATE CONTACTCMDFOUR SET IDPAYS = ").Append(Contact(i).IDPays).Append(", ")
						StringBuilder.Append("NOM = """).Append(EchapperTexte(Contact(i).Nom)).Append(""", ")
						StringBuilder.Append("PRENOM = """).Append(EchapperTexte(Contact(i).Prenom)).Append(""", ")
						StringBuilder.Append("FONCTION = """).Append(EchapperTexte(Contact(i).Fonction)).Append(""", ")
						StringBuilder.Append("ADRESSE1 = """).Append(EchapperTexte(Contact(i).Adresse1)).Append(""", ")
						StringBuilder.Append("ADRESSE2 = """).Append(EchapperTexte(Contact(i).Adresse2)).Append(""", ")
						StringBuilder.Append("ADRESSE3 = """).Append(EchapperTexte(Contact(i).Adresse3)).Append(""", ")
						StringBuilder.Append("ZC = """).Append(EchapperTexte(Contact(i).ZC)).Append(""", ")
						StringBuilder.Append("VILLE = """).Append(EchapperTexte(Contact(i).Ville)).Append(""", ")
						StringBuilder.Append("ETAT = """).Append(EchapperTexte(Contact(i).Etat)).Append(""", ")
						StringBuilder.Append("TEL = """).Append(EchapperTexte(Contact(i).Tel)).Append(""", ")
						StringBuilder.Append("DOMICILE = """).Append(EchapperTexte(Contact(i).Domicile)).Append(""", ")
						StringBuilder.Append("MOBILE = """).Append(EchapperTexte(Contact(i).Portable)).Append(""", ")
						StringBuilder.Append("FAX = """).Append(EchapperTexte(Contact(i).Fax)).Append(""", ")
						StringBuilder.Append("MAIL = """).Append(EchapperTexte(Contact(i).Mail)).Append(""", ")
						StringBuilder.Append("DEFAUT = ").Append(Convert.ToSingle(Contact(i).Defaut)).Append(", ")
						StringBuilder.Append("SITA = """).Append(EchapperTexte(Contact(i).SITA)).Append(""", ")
						StringBuilder.Append("IDDEPARTEMENT = ").Append(Contact(i).IDDepartement).Append(", ")
						StringBuilder.Append("NOTE = """).Append(EchapperTexte(Contact(i).Note)).Append(""", ")
						StringBuilder.Append("IDSITE = ").Append(Contact(i).IDSite).Append(", ")
						StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
						StringBuilder.Append("DATE = """).Append(DateTime.Now).Append(""" ")
						StringBuilder.Append("WHERE CONTACTCMDFOUR.IDCONTACT = ").Append(Contact(i).IDContact)
						dbAccess.executeRequeteAction(StringBuilder.ToString)

					Else

						Tool.setAccesBD(Me.dbAccess)

						' The new key is written back into the contact, so saving again updates
						' the row instead of inserting a duplicate.
						Contact(i).IDContact = Tool.getFirstID("CONTACTCMDFOUR", "IDCONTACT")

						StringBuilder = New StringBuilder
						StringBuilder.Append("INSERT INTO CONTACTCMDFOUR(IDCONTACT, IDPAYS, NOM, PRENOM, FONCTION, ")
						StringBuilder.Append("ADRESSE1, ADRESSE2, ADRESSE3, ZC, VILLE, ETAT, TEL, DOMICILE, MOBILE, FAX, MAIL, ")
						StringBuilder.Append("DEFAUT, SITA, IDDEPARTEMENT, NOTE, IDCMDFOUR, IDTIERS, IDSITE, [USER], DATE)")
						' IDCMDFOUR comes from this order's IDPO, tying the new contact to it.
						StringBuilder.Append(" VALUES(").Append(Contact(i).IDContact).Append(", ")
						StringBuilder.Append(Contact(i).IDPays).Append(", """)
						StringBuilder.Append(EchapperTexte(Contact(i).Nom)).Append(""", """)
						StringBuilder.Append(EchapperTexte(Contact(i).Prenom)).Append(""", """)
						StringBuilder.Append(EchapperTexte(Contact(i).Fonction)).Append(""", """)
						StringBuilder.Append(EchapperTexte(Contact(i).Adresse1)).Append(""", """)
						StringBuilder.Append(EchapperTexte(Contact(i).Adresse2)).Append(""", """)
						StringBuilder.Append(EchapperTexte(Contact(i).Adresse3)).Append(""", """)
						StringBuilder.Append(EchapperTexte(Contact(i).ZC)).Append(""", """)
						StringBuilder.Append(EchapperTexte(Contact(i).Ville)).Append(""", """)
						StringBuilder.Append(EchapperTexte(Contact(i).Etat)).Append(""", """)
						StringBuilder.Append(EchapperTexte(Contact(i).Tel)).Append(""", """)
						StringBuilder.Append(EchapperTexte(Contact(i).Domicile)).Append(""", """)
						StringBuilder.Append(EchapperTexte(Contact(i).Portable)).Append(""", """)
						StringBuilder.Append(EchapperTexte(Contact(i).Fax)).Append(""", """)
						StringBuilder.Append(EchapperTexte(Contact(i).Mail)).Append(""", ")
						StringBuilder.Append(Convert.ToSingle(Contact(i).Defaut)).Append(", """)
						StringBuilder.Append(EchapperTexte(Contact(i).SITA)).Append(""", ")
						StringBuilder.Append(Contact(i).IDDepartement).Append(", """)
						StringBuilder.Append(EchapperTexte(Contact(i).Note)).Append(""", ")
						StringBuilder.Append(IDPO).Append(", ")
						StringBuilder.Append(Contact(i).IDTiers).Append(", ")
						StringBuilder.Append(Contact(i).IDSite).Append(", ")
						StringBuilder.Append(IDUser).Append(", """)
						StringBuilder.Append(DateTime.Now).Append(""")")
						dbAccess.executeRequeteAction(StringBuilder.ToString)

					End If
				End If

			Next

		End If

	End Sub

	''' <summary>
	''' Lists the sites the user is attached to, plus the order's own site through the UNION. The
	''' current site therefore appears even if the user is no longer linked to it. UNION also drops
	''' the duplicate when both halves return the same site.
	''' </summary>
	Function getListeSites(ByVal IDUser As Integer) As DataSet

		Return dbAccess.executeRequeteSelect("SELECT TIERS.IDTIERS, TIERS.NOM FROM UTILISATEUR INNER JOIN UTILISATEURSITE ON UTILISATEURSITE.IDUTILISATEUR = UTILISATEUR.IDUTILISATEUR INNER JOIN TIERS ON TIERS.IDTIERS = UTILISATEURSITE.IDSITE WHERE UTILISATEUR.IDUTILISATEUR = " & IDUser & " UNION SELECT TIERS.IDTIERS, TIERS.NOM FROM CMDFOUR INNER JOIN TIERS ON TIERS.IDTIERS = CMDFOUR.IDSITE WHERE CMDFOUR.IDCMDFOUR = " & IDPO & " ORDER BY TIERS.NOM ASC")

	End Function

	''' <summary>
	''' SELECT 1 yields 1 when the number exists. The "not found" case relies on the empty scalar
	''' result converting to 0 through CInt.
	''' </summary>
	Private Function DejaPresent() As Boolean

		StringBuilder = New StringBuilder

		' The number is compared as a double-quoted literal, escaped like every other text value.
		StringBuilder.Append("SELECT 1 FROM CMDFOUR WHERE CMDFOUR.NUMDOC = """).Append(EchapperTexte(Numero)).Append("""")

		Dim nbPresent As Integer = CInt(dbAccess.executeRequeteSelectUnique(StringBuilder.ToString))

		Return Not nbPresent = 0

	End Function

	''' <summary>
	''' Replaces the connection so several objects can run on one CDBAccess. Lines and contacts
	''' receive this connection when they are saved.
	''' </summary>
	Public Sub setAccesBD(ByVal dbAccess As CDBAccess)

		Me.dbAccess = dbAccess

	End Sub

	''' <summary>
	''' Runs CALCULQTECMD once per line in Lignes with the line's part and reception depot. Lines
	''' sharing the same pair trigger it once each. Nothing happens when Lignes is Nothing.
	''' </summary>
	Private Sub majStock(ByVal POValide As Boolean, Optional ByRef DTInfosAncLignes As DataTable = Nothing, Optional ByVal POResteValide As Boolean = False) 'POValide = nouveau statut du PO

		If Lignes Is Nothing Then
			Exit Sub
		End If

		For i As Integer = 0 To Lignes.GetUpperBound(0)
			dbAccess.executeRequeteAction("EXEC CALCULQTECMD " & Lignes(i).IDPN & "," & Lignes(i).IDDepotReception)
		Next
	End Sub

    ''' <summary>
    ''' Builds the DataSet "DataSetPO" for printing one or more orders. It holds Table (one row per
    ''' selected line), COMMENTAIRE, CARACTERISTIQUEVALEUR and the site block. LignesPN holds
    ''' per-line print flags. A REVISION of -1 means the version is computed from the send history.
    ''' </summary>
    Function getPrintInfos(ByVal IDPO() As Integer, ByVal REVISION As Integer, ByVal LignesPN() As CDevisClient.InfoslignePN) As DataSet

        Dim Requete As StringBuilder

		Dim IDPNEnCours As Integer

        Dim DS As DataSet

        Dim dtResultat, dtComLgn, dtCaract, dtCaractKit As DataTable

        Dim rowCaract, rowCompteur, rowComLgn, rowDate As DataRow

        Dim dtCompteur As DataTable
        Dim dtDates As DataTable

        Dim IDSite, NumVersion As Integer

        Dim IDDeviseCmd, IDDeviseRef As Integer, LibelleDeviseCmd, LibelleDeviseRef As String

        Dim Tool As New CTools

        ' RSRate supplies the exchange rates at each order date.
        Dim RSRate As New RSRate

        Dim i, j, k, IDLigneDebutMasqué As Integer, ADresseSite() As String
        Dim dtAdresseFournisseur, dtAdresseSite As DataTable
        Dim SPrintInfosSite As DTS_Infossite_Print
        Dim rowResultat, rowTBLEXTVALEURREFCLIENT As DataRow

        ' One flag per result row. Rows merged into an earlier identical row are flagged here and
        ' deleted at the end.
        Dim bMasquerLigneRecherchee() As Boolean

        Dim ChaineIDPO As StringBuilder
        Dim RechercheNumDOC As String

        Dim ChaineLigneRefFamille As String

        DS = New DataSet("DataSetPO")
        Tool.setAccesBD(Me.dbAccess)

        ' Builds the IN list, so {5, 8} becomes "(5,8)". The array must hold at least one ID, or
        ' IDPO(-1) throws.
        ChaineIDPO = New StringBuilder
        ChaineIDPO.Append("(")
        For i = 0 To (IDPO.GetUpperBound(0) - 1)
            ChaineIDPO.Append(IDPO(i)).Append(",")
        Next
        ChaineIDPO.Append(IDPO(IDPO.GetUpperBound(0))).Append(")")

        ' get caracteristiques
        Requete = New StringBuilder
        Requete.Append("SELECT ")
        Requete.Append("CARACTLGNCMDFOUR.IDLGNCMDFOUR, CARACT.LIBELLE, CARACTLGNCMDFOUR.VALEUR ")
        Requete.Append("FROM ")
        Requete.Append("CARACTLGNCMDFOUR ")
        Requete.Append("LEFT OUTER JOIN LGNCMDFOUR ON CARACTLGNCMDFOUR.IDLGNCMDFOUR = LGNCMDFOUR.IDLGNCMDFOUR ")
        Requete.Append("LEFT OUTER JOIN CARACT ON CARACTLGNCMDFOUR.IDCARACT = CARACT.IDCARACT ")
        ' Keeps only free-text characteristics with a non-empty value.
        Requete.Append("WHERE CARACT.LISTE = 0 AND LGNCMDFOUR.IDCMDFOUR IN " & ChaineIDPO.ToString & " AND CARACTLGNCMDFOUR.VALEUR <> '' ")
        Requete.Append("ORDER BY CARACT.LIBELLE")
        ' This table collects every extra line detail; the sections below append rows to it.
        dtCaract = Me.dbAccess.executeRequeteSelect(Requete.ToString).Tables(0).Copy

        ' Effacer les lignes non imprimables suivant le critère d'impression 
        For Each rowCaract In dtCaract.Rows
            ' Without print flags every free-text characteristic is dropped. Otherwise only lines
            ' flagged ImpressionCharacteristic keep theirs.
            If LignesPN Is Nothing Then
                rowCaract.Delete()
            Else
                If Not Me.CritereImpression(rowCaract, LignesPN) Then
                    rowCaract.Delete()
                End If
            End If
        Next

        ' The shared builder is cleared and reused for each following query.
        Requete.Remove(0, Len(Requete.ToString))

		' PO
		Requete.Append("SELECT ")
		' The main query that produces one row per selected line of each order.
		Requete.Append("CMDFOUR.IDCMDFOUR, CMDFOUR.IDDEVISE, CMDFOUR.OPERATEUR, CMDFOUR.MAILOPERATEUR, CMDFOUR.REFFOUR, CMDFOUR.DATECMD, ")
		Requete.Append("CMDFOUR.NUMDOC, UTILISATEUR.PRENOM + ' ' + UTILISATEUR.NOM AS VALIDEPAR, UTILISATEUR.MAIL AS MAILVALIDEPAR, ")
		Requete.Append("TIERS.CODE, TIERS.NOM, ")
		Requete.Append("DELAISPAIEMENT.LIBELLE AS DELAISPAIEMENT, MODEPAIEMENT.LIBELLE AS MODEPAIEMENT, ")
		Requete.Append("COND.LIBELLE AS COND, COND.IDCOND, ")
		Requete.Append("DESCRIPTION.LIBELLE AS DESCRIPTION, ")
		' ALT is 1 for lines that have a parent part and 0 for an empty IDREFPARENT. It drives the
		' alternate-type section.
		Requete.Append("CASE LGNCMDFOUR.IDREFPARENT WHEN '' THEN 0 ELSE 1 END AS ALT, ")
		Requete.Append("CASE CMDFOUR.IDTVA WHEN 0 THEN '0' ELSE '1' END AS TVA, ")
        Requete.Append("LGNCMDFOUR.IDREFPARENT AS IDREFPARENT, ")
        Requete.Append("LGNCMDFOUR.IDLGNCMDFOUR, LGNCMDFOUR.QTE, LGNCMDFOUR.DELAIS, ")
		Requete.Append("LGNCMDFOUR.SELECTION, LGNCMDFOUR.PRIXUNIT, DEVISE.LIBELLE AS LIBELLEDEVISE, LGNCMDFOUR.IDDEVISE AS IDDEVISELGNCMDFOUR, ")
        ' Constant columns reserve typed slots that the loop fills later. Examples: the converted
        ' price, COPY, the site address pieces, ADRESSEFOURNISSEUR, PREMIER (1 on an order's first
        ' row) and REVISION.
        Requete.Append("CAST(0 AS decimal) AS EXTPRIXVDEVISEPOCONVERTIE, ")
        Requete.Append("REF.PN, ")
		Requete.Append("CONTACTCMDFOUR.PRENOM + ' ' + CONTACTCMDFOUR.NOM AS ATTENTION, ")
        Requete.Append("DEPARTEMENT.LIBELLE AS DEPARTEMENT, CONTACTCMDFOUR.FAX, CONTACTCMDFOUR.TEL, CONTACTCMDFOUR.MAIL, ")
		Requete.Append("' ' AS COPY, ")
		Requete.Append("' ' AS LIBELLETOTALDEVISE, ")
		Requete.Append("'' AS NOMSITE, ")
		Requete.Append("'' AS ADRESSE1, ")
		Requete.Append("'' AS ADRESSE2, ")
		Requete.Append("'' AS ADRESSE3, ")
		Requete.Append("'' AS VILLE, ")
		Requete.Append("'' AS ADRESSESITE, ")
		Requete.Append("'' AS TELSITE, ")
		Requete.Append("'' AS FAXSITE, ")
		Requete.Append("'' AS MAILSITE, ")
		Requete.Append("'' AS WEBSITE, ")
		Requete.Append("'' AS ADRESSEFOURNISSEUR, ")
		Requete.Append("CAST(0 AS int) AS PREMIER, ")
		Requete.Append("CONTACTCMDFOUR.PRENOM AS PRENOMCMDFOUR, ")
		Requete.Append("'' AS REVISION, DEVISE_1.LIBELLE AS DEVISEFOUR, ")
		Requete.Append("CRITICITE.LIBELLEIMP AS CRITICITE, ")
		Requete.Append("REF.IDREF, ")
		Requete.Append("REF.DANGEREUX, ")
		Requete.Append("UOM.LIBELLE AS LIBELLEUOM, ")
		Requete.Append("TIERS.IDDEVISE AS IDDEVISEFOUR, ")
		Requete.Append("TVA.LIBELLE AS LIBELLETVA, ")
        Requete.Append("CMDFOUR.IDSITE, INCOTERM.SIGLE AS SIGLEINCOTERM, INCOTERM.LIBELLE AS LIBELLEINCOTERM, INFOSFOUR.REMISE AS REMISEFOUR, ")
		' The generic names Main Outlet and Site principal are replaced by the site's own name on
		' the billing block.
		Requete.Append("CASE WHEN INFOSCMDFOUR.FNOMSITE = 'Main Outlet' OR INFOSCMDFOUR.FNOMSITE = 'Site principal' THEN SITE.NOM ELSE INFOSCMDFOUR.FNOMSITE END AS FNOMSITE, ")
		Requete.Append("INFOSCMDFOUR.FADRESSE1, ")
		Requete.Append("INFOSCMDFOUR.FADRESSE2, ")
		Requete.Append("INFOSCMDFOUR.FADRESSE3, ")
		Requete.Append("INFOSCMDFOUR.FZC, ")
		Requete.Append("INFOSCMDFOUR.FVILLE, ")
		Requete.Append("INFOSCMDFOUR.FETAT, ")
		Requete.Append("PAYSF.LIBELLE AS FPAYS, ")
		Requete.Append("INFOSCMDFOUR.FTEL, ")
		Requete.Append("INFOSCMDFOUR.FFAX, ")
        Requete.Append("INFOSCMDFOUR.FMAIL, ")
        ' On delivery, a generic name becomes the destination client's name for drop shipments and
        ' the site name otherwise.
        Requete.Append("CASE WHEN INFOSCMDFOUR.LNOMSITE = 'Main Outlet' OR INFOSCMDFOUR.LNOMSITE = 'Site principal' THEN (CASE WHEN CMDFOUR.DROPSHIPMENT = 1 THEN CLIENT.NOM ELSE SITE.NOM END) ELSE INFOSCMDFOUR.LNOMSITE END AS LNOMSITE, ")
        Requete.Append("INFOSCMDFOUR.LADRESSE1, ")
		Requete.Append("INFOSCMDFOUR.LADRESSE2, ")
		Requete.Append("INFOSCMDFOUR.LADRESSE3, ")
		Requete.Append("INFOSCMDFOUR.LZC, ")
		Requete.Append("INFOSCMDFOUR.LVILLE, ")
		Requete.Append("INFOSCMDFOUR.LETAT, ")
		Requete.Append("PAYSL.LIBELLE AS LPAYS, ")
		Requete.Append("INFOSCMDFOUR.LTEL, ")
		Requete.Append("INFOSCMDFOUR.LFAX, ")
		Requete.Append("INFOSCMDFOUR.LMAIL, ")
		Requete.Append("TRANSITAIRE.CODE AS TCODE, ")
		Requete.Append("TRANSITAIRE.NOM AS TNOM, ")
        ' A generic forwarder site name prints as blank.
        Requete.Append("CASE WHEN INFOSCMDFOUR.TNOMSITE = 'Main Outlet' OR INFOSCMDFOUR.TNOMSITE = 'Site principal' THEN '' ELSE INFOSCMDFOUR.TNOMSITE END AS TNOMSITE, ")
		Requete.Append("INFOSCMDFOUR.TADRESSE1, ")
		Requete.Append("INFOSCMDFOUR.TADRESSE2, ")
		Requete.Append("INFOSCMDFOUR.TADRESSE3, ")
		Requete.Append("INFOSCMDFOUR.TZC, ")
		Requete.Append("INFOSCMDFOUR.TVILLE, ")
		Requete.Append("INFOSCMDFOUR.TETAT, ")
		Requete.Append("PAYST.LIBELLE AS TPAYS, ")
		Requete.Append("INFOSCMDFOUR.TTEL, ")
		Requete.Append("INFOSCMDFOUR.TFAX, ")
		Requete.Append("INFOSCMDFOUR.TMAIL ")
		Requete.Append("FROM LGNCMDFOUR ")
		Requete.Append("RIGHT OUTER JOIN CMDFOUR ")
		' The line join condition carries SELECTION = 1. An order with no selected line still
		' returns one row, with NULL line columns, through the RIGHT OUTER JOIN.
		Requete.Append("LEFT OUTER JOIN TVA ON CMDFOUR.IDTVA = TVA.IDTVA ON LGNCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR AND LGNCMDFOUR.SELECTION = 1 ")
		Requete.Append("LEFT OUTER JOIN UTILISATEUR ON CMDFOUR.IDOPSTATUT = UTILISATEUR.IDUTILISATEUR ")
		Requete.Append("LEFT OUTER JOIN INFOSCMDFOUR ON CMDFOUR.IDCMDFOUR = INFOSCMDFOUR.IDCMDFOUR ")
		Requete.Append("LEFT OUTER JOIN PAYS AS PAYSF ON INFOSCMDFOUR.FIDPAYS = PAYSF.IDPAYS ")
		Requete.Append("LEFT OUTER JOIN PAYS AS PAYSL ON INFOSCMDFOUR.LIDPAYS = PAYSL.IDPAYS ")
		Requete.Append("LEFT OUTER JOIN PAYS AS PAYST ON INFOSCMDFOUR.TIDPAYS = PAYST.IDPAYS ")
		Requete.Append("LEFT OUTER JOIN DEVISE DEVISE_1 ")
        ' The nested join ties the supplier record to its currency while keeping the supplier on
        ' the order through IDFOUR.
        Requete.Append("RIGHT OUTER JOIN TIERS ON DEVISE_1.IDDEVISE = TIERS.IDDEVISE ON CMDFOUR.IDFOUR = TIERS.IDTIERS ")
        Requete.Append("LEFT OUTER JOIN DEVISE ON DEVISE.IDDEVISE = LGNCMDFOUR.IDDEVISE ")
		Requete.Append("LEFT OUTER JOIN COND ON LGNCMDFOUR.IDCOND = COND.IDCOND ")
		Requete.Append("LEFT OUTER JOIN REF ON LGNCMDFOUR.IDREF = REF.IDREF ")
		Requete.Append("LEFT OUTER JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION ")
		' Only the default contact joins here. Extra contacts are gathered separately as copies.
		Requete.Append("LEFT OUTER JOIN CONTACTCMDFOUR ON CMDFOUR.IDCMDFOUR = CONTACTCMDFOUR.IDCMDFOUR AND CONTACTCMDFOUR.DEFAUT = 1 ")
		Requete.Append("LEFT OUTER JOIN DELAISPAIEMENT ON DELAISPAIEMENT.IDDELAISPAIEMENT = CMDFOUR.IDDELAISPAIEMENT ")
		Requete.Append("LEFT OUTER JOIN MODEPAIEMENT ON MODEPAIEMENT.IDMODEPAIEMENT = CMDFOUR.IDMODEPAIEMENT ")
		Requete.Append("LEFT OUTER JOIN CRITICITE ON CMDFOUR.IDCRITICITE = CRITICITE.IDCRITICITE ")
		Requete.Append("LEFT OUTER JOIN UOM ON LGNCMDFOUR.IDUOM = UOM.IDUOM ")
		Requete.Append("LEFT OUTER JOIN INCOTERM ON LGNCMDFOUR.IDINCOTERM = INCOTERM.IDINCOTERM ")
		Requete.Append("LEFT OUTER JOIN INFOSFOUR ON INFOSFOUR.IDTIERS = TIERS.IDTIERS ")
		Requete.Append("LEFT OUTER JOIN DEPARTEMENT ON CONTACTCMDFOUR.IDDEPARTEMENT = DEPARTEMENT.IDDEPARTEMENT ")
        Requete.Append("LEFT OUTER JOIN TIERS AS TRANSITAIRE ON INFOSCMDFOUR.IDTRANSITAIRE = TRANSITAIRE.IDTIERS ")
        Requete.Append("LEFT OUTER JOIN TIERS AS SITE ON CMDFOUR.IDSITE = SITE.IDTIERS ")
        Requete.Append("LEFT OUTER JOIN TIERS AS CLIENT ON LGNCMDFOUR.IDTIERSDEST = CLIENT.IDTIERS ")
		Requete.Append("WHERE CMDFOUR.IDCMDFOUR IN " & ChaineIDPO.ToString & " ")
		' Sorting by order number then RANG keeps each order's rows contiguous. The loop relies on
		' this to detect a new order and to merge neighbouring identical lines.
		Requete.Append("ORDER BY CMDFOUR.NUMDOC, LGNCMDFOUR.RANG ASC")
		dtResultat = Me.dbAccess.executeRequeteSelect(Requete.ToString).Tables(0).Copy

		' The same collection as dtResultat.Rows, used when flagged rows are deleted at the end.
		Dim rowResultatCollection As DataRowCollection = dtResultat.Rows

		If dtResultat.Rows.Count > 0 Then

			' CurrentPO starts at 0, so the first row always runs the per-order setup.
			Dim CurrentPO As Integer = 0
			Dim StringBuilderAdresseSite As New StringBuilder
			Dim StringBuilderPoCourante As New StringBuilder
			Dim StringBuilderLigneCourante As New StringBuilder

			Dim StringBuilderVrefClient As StringBuilder
			Dim StringBuilderLigneVrefCLient As StringBuilder
			Dim IndexPOCommeAvant As Integer = 0
			Dim dtCopy As DataTable
			Dim bCopyPresent As Boolean
			Dim StringBuilderCopy2 As New StringBuilder

			' Sized to the full result so index i addresses both the flags and the rows.
			ReDim bMasquerLigneRecherchee(dtResultat.Rows.Count - 1)


			'traitement des copy
			For i = 0 To dtResultat.Rows.Count - 1
				' Per-order setup runs when IDCMDFOUR changes. It covers the copy list, exchange
				' rates, currency labels, supplier address and revision.
				If CurrentPO <> dtResultat.Rows(i).Item("IDCMDFOUR") Then
					CurrentPO = CInt(dtResultat.Rows(i).Item("IDCMDFOUR"))
					' Copies are the non-default contacts, joined one per line with carriage
					' returns.
					dtCopy = Me.dbAccess.executeRequeteSelect("SELECT CONTACTCMDFOUR.PRENOM + "" "" + CONTACTCMDFOUR.NOM AS COPY FROM CONTACTCMDFOUR WHERE CONTACTCMDFOUR.DEFAUT = 0 AND CONTACTCMDFOUR.IDCMDFOUR = " & CurrentPO).Tables(0)
					StringBuilderCopy2.Remove(0, Len(StringBuilderCopy2.ToString))

					If dtCopy.Rows.Count > 0 Then
						For j = 0 To (dtCopy.Rows.Count - 1)
							If Not j = 0 Then
								StringBuilderCopy2.Append(ControlChars.Cr)
							End If
							StringBuilderCopy2.Append(dtCopy.Rows(j).Item("COPY"))
						Next
					End If

					' Rates are taken at the order date; the same table feeds the currency lookups
					' and the conversion at the end.
					dtDates = RSRate.GetExchangeRates(CDate(dtResultat.Rows(i).Item("DATECMD"))).Tables(0)

					IDDeviseCmd = CInt(dtResultat.Rows(i).Item("IDDEVISE"))
					If IDDeviseCmd > 0 Then
						' Select(...)(0) throws if the order's currency is missing from the rates
						' table.
						LibelleDeviseCmd = CStr(dtDates.Select("IDDEVISE = " & IDDeviseCmd)(0).Item("LIBELLE"))
					End If

					' The first rate row also names the reference currency, used when the order
					' has no currency of its own.
					IDDeviseRef = CInt(dtDates.Rows(0).Item("IDDEVISEREF"))
					LibelleDeviseRef = CStr(dtDates.Rows(0).Item("DEVISEREF"))

					Requete.Remove(0, Len(Requete.ToString))
					Requete.Append("SELECT COORD.ADRESSE1, COORD.ADRESSE2, COORD.ADRESSE3, COORD.ZC, ")
					Requete.Append("PAYS.LIBELLE AS LIBELLEPAYS, COORD.VILLE, COORD.ETAT ")
					Requete.Append("FROM COORD ")
					Requete.Append("LEFT OUTER JOIN PAYS ON COORD.IDPAYS = PAYS.IDPAYS ")
					Requete.Append("LEFT OUTER JOIN TYPECOORD ON COORD.IDTYPE = TYPECOORD.IDTYPECOORD ")
					Requete.Append("RIGHT OUTER JOIN CMDFOUR ON COORD.IDTIERS = CMDFOUR.IDFOUR ")
					' Uses the supplier address whose coordinate type label is 'P'. It is applied
					' only when exactly one such address exists.
					Requete.Append("WHERE CMDFOUR.IDCMDFOUR = " & dtResultat.Rows(i).Item("IDCMDFOUR") & " AND TYPECOORD.LIBELLE = 'P'")
					dtAdresseFournisseur = Me.dbAccess.executeRequeteSelect(Requete.ToString).Tables(0).Copy

					' Zero or several matches leave the supplier address text from the previous
					' order in the builder.
					If dtAdresseFournisseur.Rows.Count = 1 Then
						StringBuilderPoCourante.Remove(0, Len(StringBuilderPoCourante.ToString))
						If Converter.ConvertDBNull(dtAdresseFournisseur.Rows(0).Item("ADRESSE1"), "") <> "" Then
							StringBuilderPoCourante.Append(dtAdresseFournisseur.Rows(0).Item("ADRESSE1")) ' StringBuilderPoCourante CONTIENT LES DONNEES SUR LE FOURNISSEUR corrrespondant à dtResultat.Rows(i)
							StringBuilderPoCourante.Append(ControlChars.Cr)
						End If
						If Converter.ConvertDBNull(dtAdresseFournisseur.Rows(0).Item("ADRESSE2"), "") <> "" Then
							StringBuilderPoCourante.Append(dtAdresseFournisseur.Rows(0).Item("ADRESSE2"))
							StringBuilderPoCourante.Append(ControlChars.Cr)
						End If
						If Converter.ConvertDBNull(dtAdresseFournisseur.Rows(0).Item("ADRESSE3"), "") <> "" Then
							StringBuilderPoCourante.Append(dtAdresseFournisseur.Rows(0).Item("ADRESSE3"))
							StringBuilderPoCourante.Append(ControlChars.Cr)
						End If
						' Trim only removes outer spaces. ZC 75001, city Paris, empty state and
						' country France give "75001 Paris  France".
						StringBuilderPoCourante.Append(Trim(Converter.ConvertDBNull(dtAdresseFournisseur.Rows(0).Item("ZC"), "") & " " & Converter.ConvertDBNull(dtAdresseFournisseur.Rows(0).Item("VILLE"), "") & " " & Converter.ConvertDBNull(dtAdresseFournisseur.Rows(0).Item("ETAT"), "") & " " & Converter.ConvertDBNull(dtAdresseFournisseur.Rows(0).Item("LIBELLEPAYS"), "")))
						StringBuilderPoCourante.Append(ControlChars.Cr)
					End If

					' Numero de revision ou calculé
					If REVISION = -1 Then
						' The highest send version of this order becomes the printed revision.
						Requete.Remove(0, Len(Requete.ToString))
						Requete.Append("SELECT MAX(dbo.INFOSENVOICMDFOUR.NUMVERSION) AS VERSION ")
						Requete.Append("FROM CMDFOUR ")
						Requete.Append("INNER JOIN INFOSENVOICMDFOUR ON CMDFOUR.IDCMDFOUR = dbo.INFOSENVOICMDFOUR.IDCMDFOUR ")
						Requete.Append("GROUP BY CMDFOUR.IDCMDFOUR ")
						Requete.Append("HAVING (CMDFOUR.IDCMDFOUR = " & CurrentPO & ")")

						NumVersion = CInt(Me.dbAccess.executeRequeteSelectUnique(Requete.ToString))
					End If
					' PREMIER marks the first row of each order.
					dtResultat.Rows(i).Item("PREMIER") = 1
					ChaineLigneRefFamille = ""
					bCopyPresent = False

				Else

					dtResultat.Rows(i).Item("PREMIER") = 0

				End If
				' The address text built for the current order is copied onto every one of its
				' rows.
				If dtAdresseFournisseur.Rows.Count = 1 Then
					dtResultat.Rows(i).Item("ADRESSEFOURNISSEUR") = StringBuilderPoCourante.ToString
				End If

				' Every row of an order carries the same copy list.
				dtResultat.Rows(i).Item("COPY") = StringBuilderCopy2.ToString

				If REVISION = -1 Then
					dtResultat.Rows(i).Item("REVISION") = NumVersion
				Else
					dtResultat.Rows(i).Item("REVISION") = REVISION
				End If

				'gestion de masquer not price
				'Regroupe les 2 lignes dont la partie différente est la date
				'Calcule la quantité qui est à l'index correspondant
				StringBuilderLigneCourante.Remove(0, Len(StringBuilderLigneCourante.ToString))

				' The merge key joins order, part, UOM label, condition, unit price and line
				' currency without separators. Rows that differ only in other columns, such as
				' delay, share a key.
				StringBuilderLigneCourante.Append(dtResultat.Rows(i).Item("IDCMDFOUR"))
				StringBuilderLigneCourante.Append(dtResultat.Rows(i).Item("PN"))
				StringBuilderLigneCourante.Append(dtResultat.Rows(i).Item("LIBELLEUOM"))
				StringBuilderLigneCourante.Append(dtResultat.Rows(i).Item("IDCOND"))
				StringBuilderLigneCourante.Append(dtResultat.Rows(i).Item("PRIXUNIT"))
				StringBuilderLigneCourante.Append(dtResultat.Rows(i).Item("IDDEVISELGNCMDFOUR"))

				' With consecutive rows A (QTE 5) and B (QTE 3) sharing a key, A shows 8 and B is
				' flagged for deletion. Only adjacent rows merge.
				If ChaineLigneRefFamille = StringBuilderLigneCourante.ToString Then
					dtResultat.Rows(IndexPOCommeAvant).Item("QTE") = dtResultat.Rows(IndexPOCommeAvant).Item("QTE") + dtResultat.Rows(i).Item("QTE")
					bMasquerLigneRecherchee(i) = True
				Else
					' The first line of a group receives the certification rows, so they stay
					' attached to the row left visible.
					IDLigneDebutMasqué = CInt(dtResultat.Rows(i).Item("IDLGNCMDFOUR"))
					ChaineLigneRefFamille = StringBuilderLigneCourante.ToString

					' Looks ahead one row. When the next row shares the key, bCopyPresent makes
					' the certification label show this row's own quantity.
					If i + 1 <= dtResultat.Rows.Count - 1 Then
						StringBuilderLigneCourante.Remove(0, Len(StringBuilderLigneCourante.ToString))
						StringBuilderLigneCourante.Append(dtResultat.Rows(i + 1).Item("IDCMDFOUR"))
						StringBuilderLigneCourante.Append(dtResultat.Rows(i + 1).Item("PN"))
						StringBuilderLigneCourante.Append(dtResultat.Rows(i + 1).Item("LIBELLEUOM"))
						StringBuilderLigneCourante.Append(dtResultat.Rows(i + 1).Item("IDCOND"))
						StringBuilderLigneCourante.Append(dtResultat.Rows(i + 1).Item("PRIXUNIT"))
						StringBuilderLigneCourante.Append(dtResultat.Rows(i + 1).Item("IDDEVISELGNCMDFOUR"))

						If ChaineLigneRefFamille = StringBuilderLigneCourante.ToString Then
							bCopyPresent = True
						Else

							bCopyPresent = False
						End If
					Else
						bCopyPresent = False
					End If
					' Later rows with the same key add their quantity to this row.
					IndexPOCommeAvant = i
				End If

				Requete.Remove(0, Len(Requete.ToString))

				' Certif par ligne
				If Not LignesPN Is Nothing Then
					' Each section below finds this row's print flags by matching IDLGN against
					' the line ID, then stops at the first match.
					For j = 0 To LignesPN.GetUpperBound(0)
						If LignesPN(j).IDLGN = dtResultat.Rows(i).Item("IDLGNCMDFOUR") Then
							If LignesPN(j).ImpressionCertification Then
								' Lists the certifications of this line and joins their labels
								' with ", ".
								Requete.Append("SELECT CERTIFICATION.LIBELLE, CERTIF_LGNCMDFOUR.IDDOCPARENT as IDLGNCMDFOUR ")
								Requete.Append("FROM CERTIF_LGNCMDFOUR ")
								Requete.Append("LEFT OUTER JOIN CERTIFICATION ON CERTIF_LGNCMDFOUR.IDCERTIF = CERTIFICATION.IDCERTIFICATION ")
								Requete.Append("WHERE CERTIF_LGNCMDFOUR.IDDOCPARENT = " & dtResultat.Rows(i).Item("IDLGNCMDFOUR"))
								dtComLgn = Me.dbAccess.executeRequeteSelect(Requete.ToString).Tables(0).Copy
								If dtComLgn.Rows.Count > 0 Then
									StringBuilderLigneVrefCLient = New StringBuilder
									For k = 0 To (dtComLgn.Rows.Count - 1)
										If k <> 0 Then
											StringBuilderLigneVrefCLient.Append(", ")
										End If
										StringBuilderLigneVrefCLient.Append(dtComLgn.Rows(k).Item("LIBELLE"))
									Next


									' The certification row is attached to the line that starts
									' the group, not necessarily this one.
									rowTBLEXTVALEURREFCLIENT = dtCaract.NewRow
									rowTBLEXTVALEURREFCLIENT.Item("IDLGNCMDFOUR") = IDLigneDebutMasqué

									' For example "Certification for QTY = 5 : " when a merged
									' neighbour follows, and plain "Certification : " otherwise.
									If bCopyPresent Then
										rowTBLEXTVALEURREFCLIENT.Item("LIBELLE") = "Certification for QTY = " & dtResultat.Rows(i).Item("QTE") & " : "
									Else
										rowTBLEXTVALEURREFCLIENT.Item("LIBELLE") = "Certification : "
									End If

									rowTBLEXTVALEURREFCLIENT.Item("VALEUR") = StringBuilderLigneVrefCLient.ToString
									dtCaract.Rows.Add(rowTBLEXTVALEURREFCLIENT)
								End If

							End If
							' Only the first entry matching this line is used.
							Exit For
						End If
					Next
				End If


				' Sites de livraison
				If IDSite <> dtResultat.Rows(i).Item("IDSITE") Then
					' Eight slots: 0 to 2 hold address lines, 3 the postcode/city/state/country
					' line, and 4 to 7 tel, fax, mail and web. Slots for empty values stay
					' Nothing.
					ReDim ADresseSite(7)

					IDSite = CInt(dtResultat.Rows(i).Item("IDSITE"))

					Requete.Remove(0, Len(Requete.ToString))
					Requete.Append("SELECT TIERS.NOM, COORD.ADRESSE1, COORD.ADRESSE2, COORD.ADRESSE3, COORD.ZC, COORD.ETAT, COORD.VILLE, PAYS.LIBELLE, COORD.TEL, COORD.FAX, COORD.MAIL, INFOSSITE.SITEWEB ")
					Requete.Append("FROM COORD ")
					Requete.Append("RIGHT OUTER JOIN INFOSSITE ")
					Requete.Append("LEFT OUTER JOIN DEVISE ")
					Requete.Append("RIGHT OUTER JOIN TIERS ON DEVISE.IDDEVISE = TIERS.IDDEVISE ON INFOSSITE.IDTIERS = TIERS.IDTIERS ON COORD.IDTIERS = TIERS.IDTIERS ")
					Requete.Append("LEFT OUTER JOIN PAYS ON COORD.IDPAYS = PAYS.IDPAYS ")
					' The site address is re-read only when IDSITE changes between rows. It takes
					' the coordinates of type 1 and requires exactly one match.
					Requete.Append("WHERE (COORD.IDTYPE = 1) AND (INFOSSITE.IDTIERS = " & dtResultat.Rows(i).Item("IDSITE") & ")")

					dtAdresseSite = Me.dbAccess.executeRequeteSelect(Requete.ToString).Tables(0).Copy

					' When the site returns zero or several rows, the text built for the previous
					' site stays in the builder.
					If dtAdresseSite.Rows.Count = 1 Then
						StringBuilderAdresseSite.Remove(0, Len(StringBuilderAdresseSite.ToString))
						If Converter.ConvertDBNull(dtAdresseSite.Rows(0).Item("ADRESSE1"), "") <> "" Then
							StringBuilderAdresseSite.Append(dtAdresseSite.Rows(0).Item("ADRESSE1"))
							StringBuilderAdresseSite.Append(ControlChars.Cr)
							ADresseSite(0) = CStr(dtAdresseSite.Rows(0).Item("ADRESSE1"))
						End If
						If Converter.ConvertDBNull(dtAdresseSite.Rows(0).Item("ADRESSE2"), "") <> "" Then
							StringBuilderAdresseSite.Append(dtAdresseSite.Rows(0).Item("ADRESSE2"))
							StringBuilderAdresseSite.Append(ControlChars.Cr)
							ADresseSite(1) = CStr(dtAdresseSite.Rows(0).Item("ADRESSE2"))
						End If
						If Converter.ConvertDBNull(dtAdresseSite.Rows(0).Item("ADRESSE3"), "") <> "" Then
							StringBuilderAdresseSite.Append(dtAdresseSite.Rows(0).Item("ADRESSE3"))
							StringBuilderAdresseSite.Append(ControlChars.Cr)
							ADresseSite(2) = CStr(dtAdresseSite.Rows(0).Item("ADRESSE3"))
						End If
						StringBuilderAdresseSite.Append(Trim(Converter.ConvertDBNull(dtAdresseSite.Rows(0).Item("ZC"), "") & " " & Converter.ConvertDBNull(dtAdresseSite.Rows(0).Item("VILLE"), "") & " " & Converter.ConvertDBNull(dtAdresseSite.Rows(0).Item("ETAT"), "") & " " & Converter.ConvertDBNull(dtAdresseSite.Rows(0).Item("LIBELLE"), "")))
						StringBuilderAdresseSite.Append(ControlChars.Cr)
						' Holds the same combined line as the text block, without the trailing
						' carriage return.
						ADresseSite(3) = Trim(Converter.ConvertDBNull(dtAdresseSite.Rows(0).Item("ZC"), "") & " " & Converter.ConvertDBNull(dtAdresseSite.Rows(0).Item("VILLE"), "") & " " & Converter.ConvertDBNull(dtAdresseSite.Rows(0).Item("ETAT"), "") & " " & Converter.ConvertDBNull(dtAdresseSite.Rows(0).Item("LIBELLE"), ""))
						If Converter.ConvertDBNull(dtAdresseSite.Rows(0).Item("TEL"), "") <> "" Then
							StringBuilderAdresseSite.Append("Tel : " & dtAdresseSite.Rows(0).Item("TEL"))
							StringBuilderAdresseSite.Append(ControlChars.Cr)
							ADresseSite(4) = "Tel : " & dtAdresseSite.Rows(0).Item("TEL")
						End If
						If Converter.ConvertDBNull(dtAdresseSite.Rows(0).Item("FAX"), "") <> "" Then
							StringBuilderAdresseSite.Append("Fax : " & dtAdresseSite.Rows(0).Item("FAX"))
							StringBuilderAdresseSite.Append(ControlChars.Cr)
							ADresseSite(5) = "Fax : " & dtAdresseSite.Rows(0).Item("FAX")
						End If
						If Converter.ConvertDBNull(dtAdresseSite.Rows(0).Item("MAIL"), "") <> "" Then
							StringBuilderAdresseSite.Append("E-mail : " & dtAdresseSite.Rows(0).Item("MAIL"))
							StringBuilderAdresseSite.Append(ControlChars.Cr)
							ADresseSite(6) = "E-mail : " & dtAdresseSite.Rows(0).Item("MAIL")
						End If
						If Converter.ConvertDBNull(dtAdresseSite.Rows(0).Item("SITEWEB"), "") <> "" Then
							StringBuilderAdresseSite.Append("Web site : " & dtAdresseSite.Rows(0).Item("SITEWEB"))
							StringBuilderAdresseSite.Append(ControlChars.Cr)
							ADresseSite(7) = "Web site : " & dtAdresseSite.Rows(0).Item("SITEWEB")
						End If
					End If
				End If

				' Every row of a site gets the same name and address pieces.
				If dtAdresseSite.Rows.Count = 1 Then
					dtResultat.Rows(i).Item("NOMSITE") = dtAdresseSite.Rows(0).Item("NOM")
					dtResultat.Rows(i).Item("ADRESSESITE") = StringBuilderAdresseSite.ToString
					dtResultat.Rows(i).Item("ADRESSE1") = ADresseSite(0)
					dtResultat.Rows(i).Item("ADRESSE2") = ADresseSite(1)
					dtResultat.Rows(i).Item("ADRESSE3") = ADresseSite(2)
					dtResultat.Rows(i).Item("VILLE") = ADresseSite(3)
					dtResultat.Rows(i).Item("TELSITE") = ADresseSite(4)
					dtResultat.Rows(i).Item("FAXSITE") = ADresseSite(5)
					dtResultat.Rows(i).Item("MAILSITE") = ADresseSite(6)
					dtResultat.Rows(i).Item("WEBSITE") = ADresseSite(7)
				End If

				' Alternate Type check box
				If Not LignesPN Is Nothing Then
					For j = 0 To LignesPN.GetUpperBound(0)
						If LignesPN(j).IDLGN = dtResultat.Rows(i).Item("IDLGNCMDFOUR") Then
							' A row with ALT set and the alternate flag on looks up the relation
							' between IDPNEnCours and this part. Any other flagged row becomes the
							' new IDPNEnCours, and RANG ordering puts a main part before its
							' alternates.
							If dtResultat.Rows(i).Item("ALT") And LignesPN(j).ImpressionTypeAlternate Then
								Requete.Remove(0, Len(Requete.ToString))
								Requete.Append("Select RELATIONTYPEINTERCHANGE.LIBELLE ")
								Requete.Append("FROM INTERCHANGE ")
								Requete.Append("LEFT OUTER JOIN RELATIONTYPEINTERCHANGE ON INTERCHANGE.IDRELATION = RELATIONTYPEINTERCHANGE.IDRELATION ")
								' IDREF1 is the last main part seen and IDREF2 the alternate on
								' this row.
								Requete.Append("WHERE (INTERCHANGE.IDREF1 = " & IDPNEnCours & ") AND (INTERCHANGE.IDREF2 = " & dtResultat.Rows(i).Item("IDREF") & ")")
								RechercheNumDOC = CStr(Me.dbAccess.executeRequeteSelectUnique(Requete.ToString))
								' A missing relation, whether NULL or empty, adds no row because
								' of the Visual Basic Nothing-equals-empty rule.
								If Not RechercheNumDOC = Nothing Then

									rowTBLEXTVALEURREFCLIENT = dtCaract.NewRow
									rowTBLEXTVALEURREFCLIENT.Item("IDLGNCMDFOUR") = dtResultat.Rows(i).Item("IDLGNCMDFOUR")
									rowTBLEXTVALEURREFCLIENT.Item("LIBELLE") = "Type of alternate : "
									rowTBLEXTVALEURREFCLIENT.Item("VALEUR") = RechercheNumDOC
									dtCaract.Rows.Add(rowTBLEXTVALEURREFCLIENT)

								End If
							Else
								' Rows without print flags also update IDPNEnCours, through the
								' outer Else.
								IDPNEnCours = CInt(dtResultat.Rows(i).Item("IDREF"))
							End If
							Exit For
						End If
					Next
				Else
					IDPNEnCours = CInt(dtResultat.Rows(i).Item("IDREF"))
				End If

				' Dangerous material
				If Not LignesPN Is Nothing Then
					For j = 0 To LignesPN.GetUpperBound(0)
						If LignesPN(j).IDLGN = dtResultat.Rows(i).Item("IDLGNCMDFOUR") Then

							' A NULL DANGEREUX counts as not dangerous.
							If Converter.ConvertDBNull(dtResultat.Rows(i).Item("DANGEREUX"), False) And LignesPN(j).ImpressionHazMaterial Then

								rowTBLEXTVALEURREFCLIENT = dtCaract.NewRow
								rowTBLEXTVALEURREFCLIENT.Item("IDLGNCMDFOUR") = dtResultat.Rows(i).Item("IDLGNCMDFOUR")
								rowTBLEXTVALEURREFCLIENT.Item("LIBELLE") = "Hazardous Material"
                                rowTBLEXTVALEURREFCLIENT.Item("VALEUR") = ""
								dtCaract.Rows.Add(rowTBLEXTVALEURREFCLIENT)

							End If
							Requete.Remove(0, Len(Requete.ToString))
							Exit For
						End If
					Next
				End If

				' Documentation
				If Not LignesPN Is Nothing Then
					For j = 0 To LignesPN.GetUpperBound(0)
						If LignesPN(j).IDLGN = dtResultat.Rows(i).Item("IDLGNCMDFOUR") Then
							If LignesPN(j).ImpressionOtherData Then
								' The column aliases become the printed labels. Each non-NULL
								' column adds one row, so a part with only a military spec adds a
								' single "Military spec :" row.
								Requete.Append("SELECT DOCUMENTATION.LIBELLE + ' / ' + REF.NUMDOCUMENTATION AS [Documentation / N°] , ")
								Requete.Append("MILSPEC.LIBELLE AS [Military spec], ")
								Requete.Append("TITRETARIF.LIBELLE AS [Custom tarif heading], ")
								Requete.Append("OTANSPEC.LIBELLE AS [NATO spec], ")
								Requete.Append("LICENCEIMPORT.LIBELLE AS [Import license] ")
								Requete.Append("FROM REF ")
								Requete.Append("LEFT OUTER JOIN DOCUMENTATION ON REF.IDDOCUMENTATION = DOCUMENTATION.IDDOCUMENTATION ")
								Requete.Append("LEFT OUTER JOIN MILSPEC ON REF.IDMILSPEC = MILSPEC.IDMILSPEC ")
								Requete.Append("LEFT OUTER JOIN TITRETARIF ON REF.IDTITRETARIF = TITRETARIF.IDTITRETARIF ")
								Requete.Append("LEFT OUTER JOIN OTANSPEC ON REF.IDOTANSPEC = OTANSPEC.IDOTANSPEC ")
								Requete.Append("LEFT OUTER JOIN LICENCEIMPORT ON REF.IDLICENCEIMPORT = LICENCEIMPORT.IDLICENCEIMPORT ")
								Requete.Append("WHERE REF.IDREF = " & dtResultat.Rows(i).Item("IDREF"))

								dtCompteur = Me.dbAccess.executeRequeteSelect(Requete.ToString).Tables(0).Copy

								' The query returns at most one row per part. Its columns are
								' turned into separate detail rows.
								For Each rowCompteur In dtCompteur.Rows
									For k = 0 To dtCompteur.Columns.Count - 1
										If Not TypeOf rowCompteur.Item(dtCompteur.Columns(k).ColumnName) Is DBNull Then
											rowTBLEXTVALEURREFCLIENT = dtCaract.NewRow
											rowTBLEXTVALEURREFCLIENT.Item("IDLGNCMDFOUR") = dtResultat.Rows(i).Item("IDLGNCMDFOUR")
											rowTBLEXTVALEURREFCLIENT.Item("LIBELLE") = dtCompteur.Columns(k).ColumnName & " :"
											rowTBLEXTVALEURREFCLIENT.Item("VALEUR") = rowCompteur.Item(dtCompteur.Columns(k).ColumnName)
											dtCaract.Rows.Add(rowTBLEXTVALEURREFCLIENT)
										End If
									Next
								Next
								Requete.Remove(0, Len(Requete.ToString))
							End If
							Exit For
						End If
					Next
				End If

				'effectivity
				If Not LignesPN Is Nothing Then
					For j = 0 To LignesPN.GetUpperBound(0)
						If LignesPN(j).IDLGN = dtResultat.Rows(i).Item("IDLGNCMDFOUR") Then
							If LignesPN(j).ImpressionEffectivity Then
								' All effectivities of the part are joined with ", " into one
								' "Effectivity : " row.
								Requete.Append("Select EFFECTIVITE.LIBELLE ")
								Requete.Append("FROM REFEFFECTIVITE ")
								Requete.Append("LEFT OUTER JOIN EFFECTIVITE ON REFEFFECTIVITE.IDEFFECTIVITE = EFFECTIVITE.IDEFFECTIVITE ")
								Requete.Append("WHERE REFEFFECTIVITE.IDREF = " & dtResultat.Rows(i).Item("IDREF"))

								dtCompteur = Me.dbAccess.executeRequeteSelect(Requete.ToString).Tables(0).Copy

								If dtCompteur.Rows.Count > 0 Then
									StringBuilderVrefClient = New StringBuilder
									For k = 0 To (dtCompteur.Rows.Count - 1)
										If k <> 0 Then
											StringBuilderVrefClient.Append(", ")
										End If
										StringBuilderVrefClient.Append(dtCompteur.Rows(k).Item("LIBELLE"))
									Next

									rowTBLEXTVALEURREFCLIENT = dtCaract.NewRow
									rowTBLEXTVALEURREFCLIENT.Item("IDLGNCMDFOUR") = dtResultat.Rows(i).Item("IDLGNCMDFOUR")
									rowTBLEXTVALEURREFCLIENT.Item("LIBELLE") = "Effectivity : "
									rowTBLEXTVALEURREFCLIENT.Item("VALEUR") = StringBuilderVrefClient.ToString
									dtCaract.Rows.Add(rowTBLEXTVALEURREFCLIENT)
								End If
								Requete.Remove(0, Len(Requete.ToString))
							End If
							Exit For
						End If
					Next
				End If

				' Kit
				If Not LignesPN Is Nothing Then
					For j = 0 To LignesPN.GetUpperBound(0)
						If LignesPN(j).IDLGN = dtResultat.Rows(i).Item("IDLGNCMDFOUR") Then
							If LignesPN(j).ImpressionKit Then
								' Lists the components whose KIT.IDKIT equals this line's part.
								Requete.Append("SELECT KIT.IDKIT, KIT.IDREF AS IDREFKIT, KIT.QTE, UOM.LIBELLE, REF.PN ")
								Requete.Append("FROM REF ")
								Requete.Append("LEFT OUTER JOIN KIT ON REF.IDREF = KIT.IDREF ")
								Requete.Append("LEFT OUTER JOIN UOM ON KIT.IDUOM = UOM.IDUOM ")
								Requete.Append("WHERE KIT.IDKIT = " & dtResultat.Rows(i).Item("IDREF"))

								dtCompteur = Me.dbAccess.executeRequeteSelect(Requete.ToString).Tables(0).Copy

								Dim sbKitComposes As New StringBuilder

								If dtCompteur.Rows.Count > 0 Then

									For k = 0 To (dtCompteur.Rows.Count - 1)

										' Each component starts a new line: P/N, quantity and
										' unit, then its characteristics in parentheses.
										sbKitComposes.Append(ControlChars.Cr)
										sbKitComposes.Append("P/N° : " & dtCompteur.Rows(k).Item("PN"))
										sbKitComposes.Append(" Qty " & dtCompteur.Rows(k).Item("QTE"))
										sbKitComposes.Append(" " & dtCompteur.Rows(k).Item("LIBELLE"))

										Requete.Remove(0, Len(Requete.ToString))
										' Free-text characteristics of the component, read as
										' CARACTKIT.VALEUR.
										Requete.Append("SELECT CARACT.LIBELLE, CARACTKIT.VALEUR ")
										Requete.Append("FROM CARACTKIT ")
										Requete.Append("LEFT OUTER JOIN CARACT ON CARACTKIT.IDCARACT = CARACT.IDCARACT ")
										Requete.Append("WHERE (CARACT.LISTE = 0) AND (CARACTKIT.IDKIT = " & dtCompteur.Rows(k).Item("IDKIT") & ") AND (CARACTKIT.IDREF = " & dtCompteur.Rows(k).Item("IDREFKIT") & ")")

										dtCaractKit = Me.dbAccess.executeRequeteSelect(Requete.ToString).Tables(0).Copy

										If dtCaractKit.Rows.Count > 0 Then
											sbKitComposes.Append(" (")
											For Each rowDate In dtCaractKit.Rows
												sbKitComposes.Append(rowDate.Item("LIBELLE") & " ")
												sbKitComposes.Append(rowDate.Item("VALEUR") & ", ")
											Next
										End If

										Requete.Remove(0, Len(Requete.ToString))
										' List characteristics store a VALEURCARACT key in VALEUR,
										' so the label is read through that key.
										Requete.Append("SELECT CARACT.LIBELLE, VALEURCARACT.LIBELLE AS VALEURLIBELLE ")
										Requete.Append("FROM CARACTKIT ")
										Requete.Append("LEFT OUTER JOIN VALEURCARACT ON CARACTKIT.VALEUR = VALEURCARACT.IDVALEURCARACT ")
										Requete.Append("LEFT OUTER JOIN CARACT ON CARACTKIT.IDCARACT = CARACT.IDCARACT ")
										Requete.Append("WHERE (CARACT.LISTE = 1) AND (CARACTKIT.IDKIT = " & dtCompteur.Rows(k).Item("IDKIT") & ") AND (CARACTKIT.IDREF = " & dtCompteur.Rows(k).Item("IDREFKIT") & ")")

										dtCaractKit = Me.dbAccess.executeRequeteSelect(Requete.ToString).Tables(0).Copy

										If dtCaractKit.Rows.Count > 0 Then
											sbKitComposes.Append(" (")
											For Each rowDate In dtCaractKit.Rows
												sbKitComposes.Append(rowDate.Item("LIBELLE") & " ")
												sbKitComposes.Append(rowDate.Item("VALEURLIBELLE") & ", ")
											Next
										End If

										If Not sbKitComposes.ToString = "" Then
											sbKitComposes.Remove(Len(sbKitComposes.ToString) - 2, 2)
											sbKitComposes.Append(")")
										End If

									Next

									' One "Kit Composed of : " row holds every component of the
									' kit.
									rowTBLEXTVALEURREFCLIENT = dtCaract.NewRow
									rowTBLEXTVALEURREFCLIENT.Item("IDLGNCMDFOUR") = dtResultat.Rows(i).Item("IDLGNCMDFOUR")
									rowTBLEXTVALEURREFCLIENT.Item("LIBELLE") = "Kit Composed of : "
									rowTBLEXTVALEURREFCLIENT.Item("VALEUR") = sbKitComposes.ToString
									dtCaract.Rows.Add(rowTBLEXTVALEURREFCLIENT)
								End If
							End If
							Exit For
						End If
					Next
				End If
			Next

			' Commentaires des lignes'
			Requete.Remove(0, Len(Requete.ToString))

			' Comments of all lines of the printed orders. Lines without a comment still return
			' one row with a NULL value through the LEFT JOIN.
			Requete.Append("SELECT ")
			Requete.Append("LGNCMDFOUR.IDLGNCMDFOUR, COMLGNCMDFOUR.VALEUR ")
			Requete.Append("FROM LGNCMDFOUR ")
			Requete.Append("LEFT OUTER JOIN COMLGNCMDFOUR ON COMLGNCMDFOUR.IDLGNCMDFOUR = LGNCMDFOUR.IDLGNCMDFOUR ")
			Requete.Append("WHERE LGNCMDFOUR.IDCMDFOUR IN " & ChaineIDPO.ToString & " ")
			' The comment rows follow COMMENTAIRE's RANG across all printed orders.
			Requete.Append("ORDER BY COMLGNCMDFOUR.RANG")
            dtComLgn = Me.dbAccess.executeRequeteSelect(Requete.ToString).Tables(0).Copy
            Requete.Remove(0, Len(Requete.ToString))

            'caractéristique des alternates
            If Not LignesPN Is Nothing Then

                ' List characteristics keep an ID in VALEUR. The CAST resolves it against
                ' VALEURCARACT, and IDs that resolve to nothing are excluded.
                Requete.Append("SELECT CARACTLGNCMDFOUR.IDLGNCMDFOUR, CARACT.LIBELLE AS LIBELLECARACT, ")
                Requete.Append("(SELECT LIBELLE FROM VALEURCARACT WHERE IDVALEURCARACT = CAST(CARACTLGNCMDFOUR.VALEUR AS int)) AS VALEUR ")
                Requete.Append("FROM CARACTLGNCMDFOUR ")
                Requete.Append("RIGHT OUTER JOIN CARACT ON CARACTLGNCMDFOUR.IDCARACT = CARACT.IDCARACT ")
                Requete.Append("LEFT OUTER JOIN LGNCMDFOUR ON CARACTLGNCMDFOUR.IDLGNCMDFOUR = LGNCMDFOUR.IDLGNCMDFOUR ")
                Requete.Append("WHERE (CARACT.LISTE = 1) AND (LGNCMDFOUR.IDCMDFOUR IN " & ChaineIDPO.ToString & ") AND (NOT((SELECT LIBELLE FROM VALEURCARACT WHERE IDVALEURCARACT = CAST(CARACTLGNCMDFOUR.VALEUR AS int)) IS NULL)) ")
                Requete.Append("ORDER BY CARACT.LIBELLE")
                dtCompteur = Me.dbAccess.executeRequeteSelect(Requete.ToString).Tables(0).Copy

                ' Only lines flagged ImpressionCharacteristic get these values. They land in the
                ' shared detail table under the same IDLGNCMDFOUR/LIBELLE/VALEUR shape.
                For Each rowComLgn In dtCompteur.Rows
                    If Me.CritereImpression(rowComLgn, LignesPN) Then
                        rowTBLEXTVALEURREFCLIENT = dtCaract.NewRow
                        rowTBLEXTVALEURREFCLIENT.Item("IDLGNCMDFOUR") = rowComLgn.Item("IDLGNCMDFOUR")
                        rowTBLEXTVALEURREFCLIENT.Item("LIBELLE") = rowComLgn.Item("LIBELLECARACT")
                        rowTBLEXTVALEURREFCLIENT.Item("VALEUR") = rowComLgn.Item("VALEUR")
                        dtCaract.Rows.Add(rowTBLEXTVALEURREFCLIENT)
                    End If
                Next

            End If

            'gestion de masquer not price
            'Masquer la ligne
            For k = 0 To bMasquerLigneRecherchee.GetUpperBound(0)
                ' Deletion waits until here so index i stayed valid during the loop. Delete only
                ' marks the rows, and AcceptChanges below removes them.
                If bMasquerLigneRecherchee(k) Then
                    rowResultatCollection(k).Delete()
                End If
            Next

            ' Each line's unit price is converted from its own currency into the order currency
            ' through CTools.ConversionDevise. Lines with currency 0 keep the 0 placed by the
            ' query.
            If IDDeviseCmd > 0 Then
                For Each rowResultat In dtResultat.Rows
                    If Not rowResultat.RowState = DataRowState.Deleted Then
                        rowResultat.Item("LIBELLETOTALDEVISE") = LibelleDeviseCmd
                        If rowResultat.Item("IDDEVISELGNCMDFOUR") > 0 Then
                            rowResultat.Item("EXTPRIXVDEVISEPOCONVERTIE") = Tool.ConversionDevise(CDec(rowResultat.Item("PRIXUNIT")), CInt(rowResultat.Item("IDDEVISELGNCMDFOUR")), IDDeviseCmd, dtDates, True, False)
                        End If
                    End If
                Next
            Else
                ' With no order currency, prices are converted into the reference currency
                ' instead.
                For Each rowResultat In dtResultat.Rows
                    If Not rowResultat.RowState = DataRowState.Deleted Then
                        rowResultat.Item("LIBELLETOTALDEVISE") = LibelleDeviseRef
                        If rowResultat.Item("IDDEVISELGNCMDFOUR") > 0 Then
                            rowResultat.Item("EXTPRIXVDEVISEPOCONVERTIE") = Tool.ConversionDevise(CDec(rowResultat.Item("PRIXUNIT")), CInt(rowResultat.Item("IDDEVISELGNCMDFOUR")), IDDeviseRef, dtDates, True, False)
                        End If
                    End If
                Next
            End If

            ' Physically removes the merged rows, so they are absent from the returned table.
            dtResultat.AcceptChanges()

            ' Fixed table names under which the tables are added to the returned dataset.
            dtResultat.TableName = "Table"
            dtComLgn.TableName = "COMMENTAIRE"
            dtCaract.TableName = "CARACTERISTIQUEVALEUR"

            DS.Tables.Add(dtResultat)
            DS.Tables.Add(dtComLgn)
            DS.Tables.Add(dtCaract)

            ' Coord du site
            SPrintInfosSite = Third.CSite.getInfosPrint(dbAccess, IDSite)
            ' IDSite here is the local variable, which holds the last site met in the loop, not
            ' the field of this object.
            DS.Tables.Add(SPrintInfosSite.TBL_INFOSSITE_PRINT.Copy)

        End If
		' When no order matched, the dataset comes back with no tables.
		Return DS

	End Function

	''' <summary>
	''' Send history of this order, newest first. Sends whose operator has no user row are dropped
	''' by the INNER JOIN.
	''' </summary>
	Function getSentInfos() As DataSet

        Return dbAccess.executeRequeteSelect("SELECT NUMVERSION, DATEENVOI, METHODE, AUTRE, REMARQUE, UTILISATEUR.PRENOM + ' ' + UTILISATEUR.NOM AS OPERATEUR FROM INFOSENVOICMDFOUR INNER JOIN UTILISATEUR ON UTILISATEUR.IDUTILISATEUR = INFOSENVOICMDFOUR.IDOPERATEUR WHERE IDCMDFOUR = " & IDPO & " ORDER BY DATEENVOI DESC")

	End Function

	''' <summary>
	''' Receptions of this order, shaped by the grid layout named in Spread. The result goes into
	''' Reception.
	''' </summary>
	Public Sub getInfosReceptions(ByVal Spread As String, ByVal IDUser As Integer) ' Récupère les informations liées à l'état de la commande fournisseur

		Tool.setAccesBD(Me.dbAccess)

		Reception = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, _
		"RECE.IDRECE", _
		"FROM RECE LEFT OUTER JOIN TIERS ON RECE.IDTRANS =TIERS.IDTIERS", Nothing, _
		"WHERE RECE.IDCMDFOUR = " & Me.IDPO, True, True, "", "", "", ""))

	End Sub

    ''' <summary>
    ''' Client orders linked through selected lines. The GROUP BY folds several linked lines into
    ''' one row per client order. This overwrites Reception.
    ''' </summary>
    Public Sub getInfosRequisitions(ByVal Spread As String, ByVal IDUser As Integer) ' Récupère les réquisitions liées à la commande fournisseur

        Tool.setAccesBD(Me.dbAccess)

        Reception = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, _
        "CMDCLIENT.IDCMDCLIENT", _
        "FROM CMDCLIENT INNER JOIN LGNCMDCLIENT  ON CMDCLIENT.IDCMDCLIENT = LGNCMDCLIENT.IDCMDCLIENT INNER JOIN LGNCMDFOUR ON LGNCMDFOUR.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT INNER JOIN TIERS ON CMDCLIENT.IDCLIENT = TIERS.IDTIERS LEFT OUTER JOIN STATUT ON cmdclient.IDSTATUT = STATUT.IDSTATUT LEFT OUTER JOIN CRITICITE ON cmdclient.IDCRITICITE = CRITICITE.IDCRITICITE", Nothing, _
        "WHERE LGNCMDFOUR.SELECTION = 1 AND LGNCMDFOUR.IDCMDFOUR = " & Me.IDPO, True, True, "", "group by CMDCLIENT.IDCMDCLIENT,CMDCLIENT.NUMDOC, CMDCLIENT.DATECMD, CMDCLIENT.IDSTATUT, STATUT.LIBELLE, TIERS.CODE + ' - ' + TIERS.NOM, CRITICITE.LIBELLE", "", ""))

    End Sub

	''' <summary>
	''' Inserts one send record when IDOperateur is non-zero. save and modify both call it with the
	''' InfosEnvoi field, so each call with a set operator records another send. The Autre text is
	''' stored against the new record by CRFQ.EnregistreAutre.
	''' </summary>
	Public Sub EnregistreInfosEnvoi(ByVal InfosEnvoi As CPO.SEnvoi, ByVal IDPO As Integer)

		Dim IDEnvoi As Integer
		Dim strMethode As String

		' Enregistrement de l'impression du PO
		If Not InfosEnvoi.IDOperateur = 0 Then

			' Methode picks the stored code. A value outside the four cases leaves strMethode
			' Nothing, which is written as an empty literal.
			Select Case InfosEnvoi.Methode
				Case MethodEnvoi.Autre
					strMethode = "AUTR"
				Case MethodEnvoi.Fax
					strMethode = "FAX"
				Case MethodEnvoi.Mail
					strMethode = "MAIL"
				Case MethodEnvoi.SITA
					strMethode = "SITA"

			End Select

			Tool.setAccesBD(dbAccess)
			IDEnvoi = Tool.getFirstID("INFOSENVOICMDFOUR", "IDENVOI")

			' DateEnvoi is written with the current culture's date format, and Remarque is escaped
			' like every other text value.
			dbAccess.executeRequeteAction("INSERT INTO INFOSENVOICMDFOUR(IDENVOI, IDCMDFOUR, IDOPERATEUR, METHODE, DATEENVOI, REMARQUE, NUMVERSION) VALUES(" & IDEnvoi & ", " & IDPO & ", " & InfosEnvoi.IDOperateur & ", """ & strMethode & """, """ & InfosEnvoi.DateEnvoi & """, """ & EchapperTexte(InfosEnvoi.Remarque) & """, " & InfosEnvoi.NumVersion & ")")
			CRFQ.EnregistreAutre(dbAccess, "INFOSENVOICMDFOUR", IDEnvoi, InfosEnvoi.Autre)

		End If

	End Sub

	''' <summary>
	''' True only when some entry has the row's line ID and ImpressionCharacteristic set. An empty
	''' array or no match ends with the Function's default of False. Callers must not pass Nothing.
	''' </summary>
	Private Function CritereImpression(ByVal CaractRow As DataRow, ByVal LignesPN() As CDevisClient.InfoslignePN) As Boolean

		If LignesPN.GetLength(0) = 0 Then
			Return False
		End If
		For i As Integer = 0 To LignesPN.GetLength(0) - 1
			' And evaluates both sides, and the ID comparison against the row's Object value is
			' late-bound.
			If CaractRow("IDLGNCMDFOUR") = LignesPN(i).IDLGN And LignesPN(i).ImpressionCharacteristic Then
				Return True
			End If
		Next
	End Function

	''' <summary>
	''' Returns the linked client order when the order is a drop shipment, and 0 otherwise. Only one
	''' scalar is taken even if several client orders are linked.
	''' </summary>
	Public Shared Function GetIdCmdClient(ByVal idPO As Integer, ByRef dbAccess As DRADEREX_DBTools.CDBAccess) As Integer
		Dim result As Integer

		Dim Requete As String


		' The CASE inside the query, not the caller, decides between the client order and 0.
		Requete = "SELECT case when CMDFOUR.DROPSHIPMENT=1 then CMDCLIENT.IDCMDCLIENT else 0 end FROM CMDCLIENT INNER JOIN LGNCMDCLIENT  ON CMDCLIENT.IDCMDCLIENT = LGNCMDCLIENT.IDCMDCLIENT INNER JOIN LGNCMDFOUR ON LGNCMDFOUR.IDLGNCMDCLIENT = LGNCMDCLIENT.IDLGNCMDCLIENT INNER JOIN CMDFOUR ON LGNCMDFOUR.IDCMDFOUR = CMDFOUR.IDCMDFOUR WHERE LGNCMDFOUR.IDCMDFOUR=" & idPO

		result = CInt(dbAccess.executeRequeteSelectUnique(Requete))

		Return result
	End Function

	''' <summary>
	''' Reads the DROPSHIPMENT column straight from the database, independent of any loaded field.
	''' </summary>
	Public Shared Function IsPODropshipment(ByVal idPO As Integer, ByRef dbAccess As DRADEREX_DBTools.CDBAccess) As Boolean
		Dim Requete As String

		Requete = "SELECT DROPSHIPMENT FROM CMDFOUR WHERE IDCMDFOUR=" & idPO

		Return CBool(dbAccess.executeRequeteSelectUnique(Requete))
	End Function

	''' <summary>
	''' Delays count from DateACloturerAvant when it is set, and from the current time otherwise.
	''' </summary>
	Public Function GetDateDepartCalculDelais() As DateTime
		If Me.DateACloturerAvant <> DateTime.MinValue Then
			Return Me.DateACloturerAvant
		Else
			Return DateTime.Now
		End If
	End Function

	''' <summary>
	''' Negative values go, negated, to CTools.DATEADD_NBJOUROUVRABLE, so -5 becomes
	''' DATEADD_NBJOUROUVRABLE(5, start). Zero or positive values are plain days added with AddDays,
	''' so 3 becomes start plus 3 days. The Object parameter is compared and converted late-bound.
	''' </summary>
	Public Function CalculDelais(ByVal NbJourOuvrable As Object) As DateTime
		If NbJourOuvrable < 0 Then
			Return CTools.DATEADD_NBJOUROUVRABLE(CInt(-NbJourOuvrable), GetDateDepartCalculDelais)
		Else
			Return GetDateDepartCalculDelais.AddDays(NbJourOuvrable)
		End If
	End Function

    ''' <summary>
    ''' Casts the loaded status to the PO enum without checking that the value is defined.
    ''' </summary>
    Public Function getstatut() As Statut.PO
        Return Me.InfosStatut.IDStatut
    End Function

    ''' <summary>
    ''' True for the same two statuses that getListeReception lists.
    ''' </summary>
    Public Function IsInProgress() As Boolean
        Return (Me.getstatut() = Statut.PO.EnAttenteReception OrElse Me.getstatut() = Statut.PO.EnCoursReception)
    End Function

End Class
