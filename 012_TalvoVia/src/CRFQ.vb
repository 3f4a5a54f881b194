' Reads, writes and deletes one supplier quotation request: a DEVISFOUR row with its
' INFOSDEVISFOUR address, CONTACTDEVISFOUR contacts and INFOSENVOIDEVISFOUR sending history. It
' also turns the request's selected lines into purchase orders and requisitions. Every query goes
' through the shared dbAccess and is keyed by IDRFQ, so IDRFQ must be set, or produced by save,
' before any other call. toPO drives the conversion: getGeneralInfos and getInfosLigne fill the
' object, then createPO, completePO or createRequisition build in-memory documents whose lines are
' linked back through TabIDLigneRFQ. getPrintInfos separately assembles a multi-table DataSet for
' printing one or more requests.
Option Explicit On

Imports DRADEREX_DBTools
Imports TalvoVia.Third
Imports System.Text
Imports PeldeRex
Imports System.Data

''' <summary>
''' Classe respectant pleinement le modèle MVC
''' </summary>
<Serializable()> Public Class CRFQ

    Public IDDevis As Integer
    ''' <summary>
    ''' Key of the DEVISFOUR row. Every query and write in the class filters on it, and save
    ''' overwrites it with the newly allocated ID before inserting anything.
    ''' </summary>
    Public IDRFQ As Integer
    ''' <summary>
    ''' Foreign keys copied from DEVISFOUR by getGeneralInfos and written back by save and modify. A
    ''' NULL column loads as 0.
    ''' </summary>
    Public IDCriticite As Integer
    Public IDFournisseur As Integer
    Public IDBanette As Integer
    ''' <summary>
    ''' Text columns loaded by getGeneralInfos, where NULL loads as an empty string. Fournisseur is
    ''' the supplier's CODE and NOM joined by " - ". Banette and DescriptionBanette come from the
    ''' joined BANETTE row.
    ''' </summary>
    Public Numero, Fournisseur, Operateur, Commentaire, RefFournisseur, Banette, DescriptionBanette As String
    ''' <summary>
    ''' NULL dates load as Date.MinValue. save and modify write these dates back as their
    ''' current-culture ToString text between double quotes.
    ''' </summary>
    Public DateDevis, DeadLine As Date
    ''' <summary>
    ''' Contact rows loaded by getInfosContact. EnregistreContacts walks this array on save and
    ''' modify, and toPO hands it to the generated PO after zeroing each IDContact.
    ''' </summary>
    Public Contact() As Third.CContact
    ''' <summary>
    ''' Address snapshot kept in INFOSDEVISFOUR. save and modify only update that row when Coord is
    ''' not Nothing.
    ''' </summary>
    Public Coord As New Third.CCoordonnees
    ''' <summary>
    ''' Held as a structure field, so an assignment such as InfosStatut.IDStatut = x changes this
    ''' field in place rather than a copy.
    ''' </summary>
    Public InfosStatut As New SStatut
    ''' <summary>
    ''' Details of a send to record. EnregistreInfosEnvoi writes a history row from it only when its
    ''' IDOperateur is non-zero.
    ''' </summary>
    Public InfosEnvoi As New SEnvoi
    ''' <summary>
    ''' Lines of the principal for this request's supplier. toPO fills them through getInfosLigne,
    ''' and createPO, completePO and createRequisition read them.
    ''' </summary>
    Private Lignes() As CLigneRFQ
    ''' <summary>
    ''' IDs of the selected RFQ lines, in the order they were copied. createPO and completePO
    ''' rebuild it, and toPO pairs its entries by position with PO lines sorted by RANG, then sets
    ''' it to Nothing.
    ''' </summary>
    Private TabIDLigneRFQ As ArrayList
    ''' <summary>
    ''' Current status, the operator who set it and that operator's display name, as read by
    ''' getGeneralInfos.
    ''' </summary>
    <Serializable()> Structure SStatut
        Public IDStatut As Integer
        Public IDOperateur As Integer
        Public Operateur As String
    End Structure
    ''' <summary>
    ''' Set once createPO or completePO has written the RFQ status. A second document built in the
    ''' same toPO call therefore does not write the status again.
    ''' </summary>
    Private StatutMAJ As Boolean
    ''' <summary>
    ''' The principal's site, set by toPO.
    ''' </summary>
    Private IDSite As Integer

    ''' <summary>
    ''' Not serialized, and binary deserialization does not run field initializers. A deserialized
    ''' instance therefore needs setAccesBD before any query.
    ''' </summary>
    <NonSerialized()> Private dbAccess As New CDBAccess
    ''' <summary>
    ''' Scratch buffer shared by the query builders. Each method assigns a new instance before
    ''' appending, so no method depends on what another one left in it.
    ''' </summary>
    Private StringBuilder As StringBuilder
    ''' <summary>
    ''' Helper for ID allocation and filtered queries. Methods call Tool.setAccesBD first so that it
    ''' works on the same connection as this object.
    ''' </summary>
    Private Tool As New CTools
    Private Converter As New CConvert

    ''' <summary>
    ''' Sending channel. EnregistreInfosEnvoi stores Fax, Mail, SITA and Autre as the codes FAX,
    ''' MAIL, SITA and AUTR.
    ''' </summary>
    Public Enum MethodEnvoi
        Fax
        Mail
        SITA
        Autre
    End Enum
    ''' <summary>
    ''' Classe contenant les infos du dernier envoi fournisseur
    ''' </summary>
    <Serializable()> Public Class SEnvoi
        ''' <summary>
        ''' NumVersion is stored exactly as given, and getGeneralInfos loads the highest recorded
        ''' version into it. Autre is not part of the INSERT; EnregistreAutre writes it separately
        ''' through a parameter.
        ''' </summary>
        Public Remarque As String
        Public NumVersion As Integer
        Public IDOperateur As Integer
        Public Methode As MethodEnvoi
        Public DateEnvoi As Date
        Public Autre As String
    End Class

    ''' <summary>
    ''' Retourne la liste des RFQ sélectionnés avec le grid
    ''' </summary>
    Friend Function getListe(
        ByVal modeloading As eModeLoading,
        Optional ByVal ligneFiltre As IList(Of DataRow) = Nothing,
        Optional ByVal filtreManuel As String = ""
    ) As CListResult
        ' Loads the grid list through a CDataSetAdapter instead of hand-built SQL. The adapter
        ' applies user-level filtering from the grid descriptor, plus the optional filter rows and
        ' manual filter string passed to load.
        Dim adp As New CDataSetAdapter(2110, dbAccess, CAllGridDescriptor.getInstance, CDataSetAdapter.ETypeFiltrage.Utilisateur)
        adp.setBlockingMode(modeloading)

        ' Typed dataset whose TBL_VLIST_DEVISFOUR table receives the rows. The adapter and the
        ' filled dataset are both handed to CListResult.GetListResult.
        Dim ds As New dts_listeDevisFour

        adp.load(ds.TBL_VLIST_DEVISFOUR, ligneFiltre, filtreManuel)

        Return CListResult.GetListResult(adp, ds)

    End Function

    ''' <summary>
    ''' Retourne la liste des documents selon le contexte
    ''' </summary>
    ''' <param name="Spread">Spread concerné</param>
    ''' <param name="Filtre">Filtre déjà effectué</param>
    ''' <param name="IDUser">Utilisteur concerné</param>
    ''' <returns>DataSet</returns>
    Public Function getListe(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, ByVal DisplayAll As Boolean) As System.Data.DataSet

        ' Passes the fixed FROM clause and key column to CreerRequeteFiltre, which builds the full
        ' SELECT for the given Spread, user, filters and DisplayAll flag. The INNER JOIN on
        ' CRITICITE leaves out any request whose IDCRITICITE has no CRITICITE row. The LEFT JOINs
        ' keep requests that have no supplier, status or tray.
        Tool.setAccesBD(dbAccess)

        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, _
        "DEVISFOUR.IDDEVISFOUR", _
        "FROM DEVISFOUR LEFT JOIN TIERS ON DEVISFOUR.IDFOUR = TIERS.IDTIERS LEFT JOIN STATUT ON DEVISFOUR.IDSTATUT = STATUT.IDSTATUT " & _
        "INNER JOIN " & _
        "CRITICITE ON DEVISFOUR.IDCRITICITE = CRITICITE.IDCRITICITE LEFT JOIN " & _
        "BANETTE ON DEVISFOUR.IDBANETTE = BANETTE.IDBANETTE", Filtre, "", True, DisplayAll))

    End Function

    ''' <summary>
    ''' Renvoie les infos générales du RFQ
    ''' </summary>
    ''' <param name="Spread">Spread concerné</param>
    ''' <param name="IDUser">Utilisateur concerné</param>
    Public Function getGeneralInfos(ByVal Spread As String, ByVal IDUser As Integer)

        ' Fills the header fields from one DEVISFOUR row joined to its supplier, status operator
        ' and tray. When no row matches IDRFQ nothing changes, so the fields keep their previous
        ' values. The function declares no type and has no Return, so it yields Nothing; callers
        ' use it only for its side effects.
        Dim dst As New DataSet
        StringBuilder = New StringBuilder
        StringBuilder.Append("SELECT DEVISFOUR.IDCRITICITE, DEVISFOUR.IDFOUR, DEVISFOUR.NUMDOC, TIERS.CODE + ' - ' + TIERS.NOM AS FOUR, DEVISFOUR.IDSTATUT, DEVISFOUR.IDOPSTATUT, ")
        StringBuilder.Append("DEVISFOUR.IDBANETTE, ")
        StringBuilder.Append("UTILISATEUR.PRENOM + ' ' + UTILISATEUR.NOM AS OPSTATUT, DEVISFOUR.OPERATEUR, DEVISFOUR.COMMENTAIRE, DEVISFOUR.REFFOUR, ")
        StringBuilder.Append("DEVISFOUR.DATEDEVIS, DEVISFOUR.DEADLINE, ")
        StringBuilder.Append("BANETTE.LIBELLE, BANETTE.DESCRIPTION ")
        StringBuilder.Append("FROM DEVISFOUR LEFT JOIN TIERS ON DEVISFOUR.IDFOUR = TIERS.IDTIERS LEFT JOIN UTILISATEUR ON DEVISFOUR.IDOPSTATUT = UTILISATEUR.IDUTILISATEUR ")
        StringBuilder.Append("LEFT JOIN BANETTE ON DEVISFOUR.IDBANETTE = BANETTE.IDBANETTE ")
        ' IDRFQ is appended as an Integer, so its text is a plain number and needs no quoting.
        StringBuilder.Append("WHERE DEVISFOUR.IDDEVISFOUR = ").Append(IDRFQ)

        dst = dbAccess.executeRequeteSelect(StringBuilder.ToString)

        If dst.Tables(0).Rows.Count > 0 Then

            ' Each column goes through ConvertDBNull with the default it should take when empty
            ' (0, an empty string or Date.MinValue), and then through the cast to the field's
            ' type.
            Me.IDCriticite = CInt(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("IDCRITICITE"), 0))
            Me.IDFournisseur = CInt(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("IDFOUR"), 0))
            Me.IDBanette = CInt(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("IDBANETTE"), 0))

            Me.Numero = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("NUMDOC"), ""))
            Me.Fournisseur = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("FOUR"), ""))
            Me.Operateur = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("OPERATEUR"), ""))
            Me.Commentaire = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("COMMENTAIRE"), ""))
            Me.RefFournisseur = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("REFFOUR"), ""))

            Me.DateDevis = CDate(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("DATEDEVIS"), Date.MinValue))
            Me.DeadLine = CDate(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("DEADLINE"), Date.MinValue))

            Me.Banette = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("LIBELLE"), ""))
            Me.DescriptionBanette = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("DESCRIPTION"), ""))

            ' InfosStatut is a structure stored in a field, so these member assignments update the
            ' field itself.
            Me.InfosStatut.IDOperateur = CInt(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("IDOPSTATUT"), 0))
            Me.InfosStatut.IDStatut = CInt(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("IDSTATUT"), 0))
            Me.InfosStatut.Operateur = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("OPSTATUT"), ""))

            ' NumVersion becomes the highest version already recorded for this request. When none
            ' exists, MAX yields NULL and the value falls back to 0.
            Me.InfosEnvoi.NumVersion = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT MAX(NUMVERSION) FROM INFOSENVOIDEVISFOUR WHERE IDDEVISFOUR = " & Me.IDRFQ), 0))
        End If

        dst = Nothing
    End Function

    ''' <summary>
    ''' Renvoie les contacts
    ''' </summary>
    ''' <param name="Spread">Spread concerné</param>
    ''' <param name="IDUser">Utilisateur concerné</param>
    Public Sub getInfosContact(ByVal Spread As String, ByVal IDUser As Integer)

        ' Builds the contact query in three parts: the column list, the FROM with its joins, and a
        ' WHERE on IDRFQ. CreerRequeteFiltre assembles them for the Spread and user. Contact is
        ' reallocated to the row count on every call that returns rows; when no row matches, the
        ' array keeps whatever it held before.
        Dim dst As New DataSet
        ' This local StringBuilder hides the shared field inside the method, so the field is left
        ' untouched here.
        Dim StringBuilder As StringBuilder

        Dim ChampsAuxiliaire As New StringBuilder
        ChampsAuxiliaire.Append("CONTACTDEVISFOUR.IDCONTACT, CONTACTDEVISFOUR.NOM, CONTACTDEVISFOUR.PRENOM, CONTACTDEVISFOUR.FONCTION, ")
        ChampsAuxiliaire.Append("CONTACTDEVISFOUR.ADRESSE1, CONTACTDEVISFOUR.ADRESSE2, CONTACTDEVISFOUR.ADRESSE3, CONTACTDEVISFOUR.ZC, ")
        ChampsAuxiliaire.Append("CONTACTDEVISFOUR.VILLE, CONTACTDEVISFOUR.ETAT, CONTACTDEVISFOUR.IDPAYS, CONTACTDEVISFOUR.TEL, CONTACTDEVISFOUR.DOMICILE, ")
        ChampsAuxiliaire.Append("CONTACTDEVISFOUR.FAX, CONTACTDEVISFOUR.MAIL, CONTACTDEVISFOUR.MOBILE, CONTACTDEVISFOUR.SITA, ")
        ChampsAuxiliaire.Append("CONTACTDEVISFOUR.IDDEPARTEMENT, CONTACTDEVISFOUR.IDTIERS, CONTACTDEVISFOUR.IDSITE, ")
        ChampsAuxiliaire.Append("CONTACTDEVISFOUR.DEFAUT, DEPARTEMENT.LIBELLE, COORD.NOMSITE, CONTACTDEVISFOUR.NOTE")
        StringBuilder = New StringBuilder
        StringBuilder.Append("FROM CONTACTDEVISFOUR ")
        StringBuilder.Append("LEFT JOIN DEPARTEMENT ON CONTACTDEVISFOUR.IDDEPARTEMENT = DEPARTEMENT.IDDEPARTEMENT ")
        ' COORD is joined on the contact's IDSITE to supply NOMSITE, the name of the site the
        ' contact is attached to.
        StringBuilder.Append("LEFT JOIN COORD ON COORD.IDCOORD = CONTACTDEVISFOUR.IDSITE")
        Dim Filtre As New StringBuilder
        Filtre.Append("WHERE CONTACTDEVISFOUR.IDDEVISFOUR = ").Append(IDRFQ)

        Tool.setAccesBD(dbAccess)
        dst = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, ChampsAuxiliaire.ToString, StringBuilder.ToString, Nothing, Filtre.ToString, False, True))
        If dst.Tables(0).Rows.Count > 0 Then
            ' The array is sized to the row count. For example, 3 rows give upper bound 2, so
            ' indexes 0 to 2 are filled from the rows at the same index.
            ReDim Me.Contact(dst.Tables(0).Rows.Count - 1)
            Dim i As Integer
            For i = 0 To Contact.GetUpperBound(0)
                ' Each element gets a fresh CContact, so no two entries share one object.
                Contact(i) = New Third.CContact
                Me.Contact(i).IDContact = CInt(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("IDCONTACT"), 0))
                Me.Contact(i).Nom = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("NOM"), ""))
                Me.Contact(i).Prenom = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("PRENOM"), ""))
                Me.Contact(i).Fonction = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("FONCTION"), ""))
                Me.Contact(i).Adresse1 = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("ADRESSE1"), ""))
                Me.Contact(i).Adresse2 = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("ADRESSE2"), ""))
                Me.Contact(i).Adresse3 = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("ADRESSE3"), ""))
                Me.Contact(i).ZC = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("ZC"), ""))
                Me.Contact(i).Ville = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("VILLE"), ""))
                Me.Contact(i).Etat = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("ETAT"), ""))
                Me.Contact(i).IDPays = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("IDPAYS"), 0))
                Me.Contact(i).Tel = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("TEL"), ""))
                Me.Contact(i).Domicile = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("DOMICILE"), ""))
                Me.Contact(i).Fax = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("FAX"), ""))
                Me.Contact(i).Mail = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("MAIL"), ""))
                Me.Contact(i).Portable = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("MOBILE"), ""))
                Me.Contact(i).SITA = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("SITA"), ""))
                Me.Contact(i).IDDepartement = CInt(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("IDDEPARTEMENT"), 0))
                ' Departement takes LIBELLE from the DEPARTEMENT join, not a column of the contact
                ' table.
                Me.Contact(i).Departement = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("LIBELLE"), ""))
                Me.Contact(i).Note = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("NOTE"), ""))
                Me.Contact(i).IDTiers = CInt(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("IDTIERS"), 0))
                Me.Contact(i).IDSite = CInt(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("IDSITE"), 0))
                Me.Contact(i).NomSite = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("NOMSITE"), ""))
                ' A NULL DEFAUT becomes 0, which CBool turns into False. getPrintInfos joins the
                ' DEFAUT = 1 contact as the addressee and lists DEFAUT = 0 contacts as copies.
                Me.Contact(i).Defaut = CBool(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("DEFAUT"), 0))
            Next i
        End If
        dst = Nothing
    End Sub

    ''' <summary>
    ''' Renvoie les coordonnées
    ''' </summary>
    Public Sub getInfosCoord()

        ' Replaces Coord with a new object filled from the INFOSDEVISFOUR row of this request.
        ' When there is no such row, Coord is left as it was.
        Dim dst As New DataSet
        StringBuilder = New StringBuilder
        StringBuilder.Append("SELECT INFOSDEVISFOUR.NOMSITE, INFOSDEVISFOUR.ADRESSE1, INFOSDEVISFOUR.ADRESSE2, INFOSDEVISFOUR.ADRESSE3, ")
        StringBuilder.Append("INFOSDEVISFOUR.ZC, INFOSDEVISFOUR.VILLE, INFOSDEVISFOUR.ETAT, INFOSDEVISFOUR.IDPAYS, ")
        StringBuilder.Append("INFOSDEVISFOUR.TEL, INFOSDEVISFOUR.FAX, INFOSDEVISFOUR.MAIL ")
        StringBuilder.Append("FROM INFOSDEVISFOUR WHERE INFOSDEVISFOUR.IDDEVISFOUR = ").Append(IDRFQ)

        dst = dbAccess.executeRequeteSelect(StringBuilder.ToString)

        If dst.Tables(0).Rows.Count > 0 Then
            Me.Coord = New Third.CCoordonnees
            Me.Coord.NomSite = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("NOMSITE"), ""))
            Me.Coord.Adresse1 = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("ADRESSE1"), ""))
            Me.Coord.Adresse2 = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("ADRESSE2"), ""))
            Me.Coord.Adresse3 = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("ADRESSE3"), ""))
            Me.Coord.ZC = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("ZC"), ""))
            Me.Coord.Ville = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("VILLE"), ""))
            Me.Coord.Etat = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("ETAT"), ""))
            ' IDPAYS is the only numeric column here, and NULL becomes 0.
            Me.Coord.IDPays = CInt(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("IDPAYS"), 0))
            Me.Coord.Tel = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("TEL"), ""))
            Me.Coord.Fax = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("FAX"), ""))
            Me.Coord.Mail = CStr(Converter.ConvertDBNull(dst.Tables(0).Rows(0).Item("MAIL"), ""))
        End If

        dst = Nothing
    End Sub

    ''' <summary>
    ''' Enregistre le RFQ en BD
    ''' </summary>
    ''' <param name="IDUser">Utilisateur concerné</param>
    Public Function save(ByVal IDGeneralRFQ As Integer, ByVal IDUser As Integer) As Integer

        ' Inserts a new request and its dependent rows in this order: the DEVISFOUR header, an
        ' INFOSDEVISFOUR row, its address, the contacts, then the sending record. Every later step
        ' refers to the new IDRFQ, so the header has to be written first. The function returns the
        ' new ID.
        Dim Res As Integer

        ' If any DEVISFOUR row already has this NUMDOC, the save stops with DuplicateNameException
        ' before an ID is taken.
        If Me.DejaPresent() Then
            Throw New DuplicateNameException
        End If

        ' ID of the TYPECMD row labelled ACH, stored as IDTYPE on the new request.
        Dim IDType As Integer = CInt(dbAccess.executeRequeteSelectUnique("SELECT IDTYPECMD FROM TYPECMD WHERE LIBELLE = " & "'ACH'"))

        Tool.setAccesBD(dbAccess)
        ' getFirstID hands out the ID for the new row. IDRFQ is overwritten here so that every
        ' following insert refers to it.
        Me.IDRFQ = Tool.getFirstID("DEVISFOUR", "IDDEVISFOUR")
        Me.StringBuilder = New StringBuilder
        ' The INSERT reads from UTILISATEUR instead of using VALUES, so the bare MAIL token below
        ' is that user's MAIL column, copied into MAILOPERATEUR. If no UTILISATEUR row has IDUser,
        ' the SELECT returns nothing and no DEVISFOUR row is inserted.
        StringBuilder.Append("INSERT INTO DEVISFOUR(IDDEVISFOUR, IDTYPE, IDDEVISFOURPRINCIPAL, IDSTATUT, IDOPSTATUT, IDCRITICITE, IDFOUR, IDBANETTE, NUMDOC, ")
        StringBuilder.Append("OPERATEUR, MAILOPERATEUR, COMMENTAIRE, REFFOUR, DATEDEVIS, DEADLINE, [USER], DATE) ")
        StringBuilder.Append("SELECT ").Append(Me.IDRFQ).Append(", ")
        StringBuilder.Append(IDType).Append(", ")
        StringBuilder.Append(IDGeneralRFQ).Append(", ")
        StringBuilder.Append(Me.InfosStatut.IDStatut).Append(", ").Append(Me.InfosStatut.IDOperateur).Append(", ")
        StringBuilder.Append(Me.IDCriticite).Append(", ").Append(Me.IDFournisseur).Append(", ").Append(Me.IDBanette).Append(", ")
        ' Text values go between double quotes, and EchappeSQL doubles any quote inside them. For
        ' example, a number written 12"A is sent as "12""A".
        StringBuilder.Append("""").Append(EchappeSQL(Me.Numero)).Append(""", ")
        StringBuilder.Append("""").Append(EchappeSQL(Me.Operateur)).Append(""", ")
        StringBuilder.Append("MAIL").Append(", ")
        StringBuilder.Append("""").Append(EchappeSQL(Me.Commentaire)).Append(""", ")
        StringBuilder.Append("""").Append(EchappeSQL(Me.RefFournisseur)).Append(""", ")
        ' Dates are appended through their current-culture ToString text, so the database server
        ' has to read that format.
        StringBuilder.Append("""").Append(Me.DateDevis).Append(""", ")
        StringBuilder.Append("""").Append(Me.DeadLine).Append(""", ")
        StringBuilder.Append(IDUser).Append(", ")
        StringBuilder.Append("""").Append(System.DateTime.Now).Append(""" ")
        StringBuilder.Append("FROM UTILISATEUR WHERE IDUTILISATEUR = ").Append(IDUser)

        dbAccess.executeRequeteAction(StringBuilder.ToString)

        ' A second ID, for the INFOSDEVISFOUR row. Its address columns stay empty until the update
        ' below fills them.
        Res = Tool.getFirstID("INFOSDEVISFOUR", "IDINFOSDEVISFOUR")
        StringBuilder = New StringBuilder
        StringBuilder.Append("INSERT INTO INFOSDEVISFOUR(IDINFOSDEVISFOUR, IDDEVISFOUR, [USER], DATE) ")
        StringBuilder.Append("VALUES(").Append(Res).Append(", ")
        StringBuilder.Append(Me.IDRFQ).Append(", ")
        StringBuilder.Append(IDUser).Append(", ")
        StringBuilder.Append("""").Append(System.DateTime.Now).Append(""")")

        dbAccess.executeRequeteAction(StringBuilder.ToString)

        ' Coord is written into the row just inserted, matched by IDDEVISFOUR. When Coord is
        ' Nothing, the row keeps only its IDs, user and date.
        If Me.Coord IsNot Nothing Then
            StringBuilder = New StringBuilder
            StringBuilder.Append("UPDATE INFOSDEVISFOUR SET ")
            StringBuilder.Append("NOMSITE = """).Append(EchappeSQL(Me.Coord.NomSite)).Append(""", ")
            StringBuilder.Append("ADRESSE1 = """).Append(EchappeSQL(Me.Coord.Adresse1)).Append(""", ")
            StringBuilder.Append("ADRESSE2 = """).Append(EchappeSQL(Me.Coord.Adresse2)).Append(""", ")
            StringBuilder.Append("ADRESSE3 = """).Append(EchappeSQL(Me.Coord.Adresse3)).Append(""", ")
            StringBuilder.Append("ZC = """).Append(EchappeSQL(Me.Coord.ZC)).Append(""", ")
            StringBuilder.Append("VILLE = """).Append(EchappeSQL(Me.Coord.Ville)).Append(""", ")
            StringBuilder.Append("ETAT = """).Append(EchappeSQL(Me.Coord.Etat)).Append(""", ")
            StringBuilder.Append("IDPAYS = ").Append(Me.Coord.IDPays).Append(", ")
            StringBuilder.Append("TEL = """).Append(EchappeSQL(Me.Coord.Tel)).Append(""", ")
            StringBuilder.Append("FAX = """).Append(EchappeSQL(Me.Coord.Fax)).Append(""", ")
            StringBuilder.Append("MAIL = """).Append(EchappeSQL(Me.Coord.Mail)).Append(""", ")
            StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
            StringBuilder.Append("[DATE] = """).Append(System.DateTime.Now).Append(""" ")
            StringBuilder.Append("WHERE IDDEVISFOUR = ").Append(Me.IDRFQ)

            Me.dbAccess.executeRequeteAction(StringBuilder.ToString)
        End If

        ' Contacts are written after the header so that their IDDEVISFOUR points to an existing
        ' request. Newly inserted contacts get their IDs written back into Contact.
        Me.EnregistreContacts(IDUser)

        ' Adds a sending-history row, but only when InfosEnvoi.IDOperateur is non-zero.
        EnregistreInfosEnvoi(Me.InfosEnvoi, Me.IDRFQ)

        Return Me.IDRFQ
    End Function

    ''' <summary>
    ''' Modifie le RFQ en BD
    ''' </summary>
    ''' <param name="IDUser">Utilisateur concerné</param>
    Public Sub modify(ByVal IDUser As Integer)

        ' Rewrites the header of the existing request IDRFQ from the object's fields, then its
        ' address, contacts and sending record, in the same order as save. Unlike save, it does
        ' not check NUMDOC for duplicates. It also leaves IDTYPE, MAILOPERATEUR and
        ' IDDEVISFOURPRINCIPAL as they are.
        StringBuilder = New StringBuilder
        StringBuilder.Append("UPDATE DEVISFOUR SET ")
        StringBuilder.Append("IDCRITICITE = ").Append(Me.IDCriticite).Append(", ")
        StringBuilder.Append("IDSTATUT = ").Append(Me.InfosStatut.IDStatut).Append(", ")
        StringBuilder.Append("IDOPSTATUT = ").Append(Me.InfosStatut.IDOperateur).Append(", ")
        StringBuilder.Append("IDFOUR = ").Append(Me.IDFournisseur).Append(", ")
        StringBuilder.Append("IDBANETTE = ").Append(Me.IDBanette).Append(", ")
        StringBuilder.Append("NUMDOC = """).Append(EchappeSQL(Me.Numero)).Append(""", ")
        StringBuilder.Append("OPERATEUR = """).Append(EchappeSQL(Me.Operateur)).Append(""", ")
        StringBuilder.Append("COMMENTAIRE = """).Append(EchappeSQL(Me.Commentaire)).Append(""", ")
        StringBuilder.Append("REFFOUR = """).Append(EchappeSQL(Me.RefFournisseur)).Append(""", ")
        StringBuilder.Append("DATEDEVIS = """).Append(Me.DateDevis).Append(""", ")
        StringBuilder.Append("DEADLINE = """).Append(Me.DeadLine).Append(""", ")
        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        StringBuilder.Append("[DATE] = """).Append(System.DateTime.Now).Append(""" ")
        StringBuilder.Append("WHERE IDDEVISFOUR = ").Append(Me.IDRFQ)

        Me.dbAccess.executeRequeteAction(StringBuilder.ToString)

        ' Only updates the INFOSDEVISFOUR row created by save. Nothing is inserted here, so a
        ' request without such a row still has none afterwards.
        If Me.Coord IsNot Nothing Then
            StringBuilder = New StringBuilder
            StringBuilder.Append("UPDATE INFOSDEVISFOUR SET ")
            StringBuilder.Append("NOMSITE = """).Append(EchappeSQL(Me.Coord.NomSite)).Append(""", ")
            StringBuilder.Append("ADRESSE1 = """).Append(EchappeSQL(Me.Coord.Adresse1)).Append(""", ")
            StringBuilder.Append("ADRESSE2 = """).Append(EchappeSQL(Me.Coord.Adresse2)).Append(""", ")
            StringBuilder.Append("ADRESSE3 = """).Append(EchappeSQL(Me.Coord.Adresse3)).Append(""", ")
            StringBuilder.Append("ZC = """).Append(EchappeSQL(Me.Coord.ZC)).Append(""", ")
            StringBuilder.Append("VILLE = """).Append(EchappeSQL(Me.Coord.Ville)).Append(""", ")
            StringBuilder.Append("ETAT = """).Append(EchappeSQL(Me.Coord.Etat)).Append(""", ")
            StringBuilder.Append("IDPAYS = ").Append(Me.Coord.IDPays).Append(", ")
            StringBuilder.Append("TEL = """).Append(EchappeSQL(Me.Coord.Tel)).Append(""", ")
            StringBuilder.Append("FAX = """).Append(EchappeSQL(Me.Coord.Fax)).Append(""", ")
            StringBuilder.Append("MAIL = """).Append(EchappeSQL(Me.Coord.Mail)).Append(""", ")
            StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
            StringBuilder.Append("[DATE] = """).Append(System.DateTime.Now).Append(""" ")
            StringBuilder.Append("WHERE IDDEVISFOUR = ").Append(Me.IDRFQ)

            Me.dbAccess.executeRequeteAction(StringBuilder.ToString)
        End If

        ' Contacts with an empty name are deleted, those with an ID are updated, and the rest are
        ' inserted.
        Me.EnregistreContacts(IDUser)

        ' Each call adds a new history row, so repeated modifies append sending records rather
        ' than replacing them.
        EnregistreInfosEnvoi(Me.InfosEnvoi, Me.IDRFQ)

    End Sub

    ''' <summary>
    ''' Supprime le RFQ en BD
    ''' </summary>
    ''' <param name="IDUser">Utilisateur concerné</param>
    Public Function del(ByVal IDUser As Integer) As ArrayList

        ' Deletes the request unless Tool.DejaUtilise reports entries that use it. In that case
        ' the list it returned is handed back and nothing is removed. After a deletion the
        ' function result is never assigned, so it returns Nothing, which is how the caller can
        ' tell the two outcomes apart.
        Dim TabIDLignePrinc As ArrayList
        Dim dst As DataSet
        Dim CodeLigne As StringBuilder
        Dim EnregUniq As Boolean

        Tool.setAccesBD(dbAccess)
        TabIDLignePrinc = Tool.DejaUtilise(Me.IDRFQ, "DEVISFOUR")

        If TabIDLignePrinc.Count > 0 Then
            del = TabIDLignePrinc
        Else
            ' Returns one row per line of the principal. LGNDUDEVIS is 1 when the line's supplier
            ' is this request's supplier. Because of the LEFT JOIN, a principal without lines
            ' still yields one row, with NULL line columns.
            dst = dbAccess.executeRequeteSelect("SELECT DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL, CASE LGNDEVISFOUR.IDFOUR " & _
            "WHEN DEVISFOUR.IDFOUR THEN 1 ELSE 0 END AS LGNDUDEVIS, IDLGNDEVISFOUR, " & _
            "RANG, IDREFPARENT, IDREF " & _
            "FROM DEVISFOUR INNER JOIN " & _
            "DEVISFOURPRINCIPAL ON DEVISFOUR.IDDEVISFOURPRINCIPAL = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL LEFT OUTER JOIN " & _
            "LGNDEVISFOUR ON DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL = LGNDEVISFOUR.IDDEVISFOUR " & _
            "WHERE DEVISFOUR.IDDEVISFOUR = " & Me.IDRFQ)

            ' Builds a parenthesised list of the IDLGNDEVISFOUR of every row. Example: IDs 1, 2
            ' and 4 give "(1, 2, 4)".
            CodeLigne = New StringBuilder
            If dst.Tables(0).Rows.Count > 0 Then
                CodeLigne.Append("(").Append(dst.Tables(0).Rows(0).Item("IDLGNDEVISFOUR"))
                Dim i As Integer
                For i = 1 To dst.Tables(0).Rows.Count - 1
                    CodeLigne.Append(", ").Append(dst.Tables(0).Rows(i).Item("IDLGNDEVISFOUR"))
                Next i
                CodeLigne.Append(")")
            End If

            ' Comments and costs are removed for every line of the principal, before any line
            ' itself is deleted, since both tables refer to IDLGNDEVISFOUR.
            dbAccess.executeRequeteAction("DELETE FROM COMLGNDEVISFOUR WHERE IDLGNDEVISFOUR IN (" & _
            "SELECT IDLGNDEVISFOUR " & _
            "FROM LGNDEVISFOUR " & _
            "WHERE IDDEVISFOUR = " & dst.Tables(0).Rows(0).Item("IDDEVISFOURPRINCIPAL") & ")")
            dbAccess.executeRequeteAction("DELETE FROM FRAISLGNDEVISFOUR WHERE IDLGNDEVISFOUR IN (" & _
            "SELECT IDLGNDEVISFOUR " & _
            "FROM LGNDEVISFOUR " & _
            "WHERE IDDEVISFOUR = " & dst.Tables(0).Rows(0).Item("IDDEVISFOURPRINCIPAL") & ")")


            Dim j, k As Integer
            ' Only this supplier's lines are handled. For each one, the inner loop looks for
            ' another line with the same IDREF on the same level: both roots with IDREFPARENT 0,
            ' or both alternates. If such a twin exists, the line is deleted outright. Otherwise
            ' the line is kept and only its supplier-specific values are cleared.
            For j = 0 To dst.Tables(0).Rows.Count - 1
                If dst.Tables(0).Rows(j).Item("LGNDUDEVIS") = 1 Then
                    EnregUniq = False
                    For k = 0 To dst.Tables(0).Rows.Count - 1
                        If j <> k AndAlso dst.Tables(0).Rows(j).Item("IDREF") = dst.Tables(0).Rows(k).Item("IDREF") _
                        AndAlso ((dst.Tables(0).Rows(j).Item("IDREFPARENT") = 0 AndAlso dst.Tables(0).Rows(k).Item("IDREFPARENT") = 0) _
                        OrElse (dst.Tables(0).Rows(j).Item("IDREFPARENT") <> 0 AndAlso dst.Tables(0).Rows(k).Item("IDREFPARENT") <> 0)) Then
                            EnregUniq = True
                            Exit For
                        End If
                    Next
                    If EnregUniq = True Then
                        dbAccess.executeRequeteAction("DELETE FROM LGNDEVISFOUR WHERE IDLGNDEVISFOUR = " & dst.Tables(0).Rows(j).Item("IDLGNDEVISFOUR"))
                        ' Deleting a line closes the gap in the numbering. Lines listed in
                        ' CodeLigne that rank after it move up by one, and IDREFPARENT values
                        ' above the deleted rank drop by one to follow their parents. For example,
                        ' deleting rank 2 out of ranks 1 to 4 turns ranks 3 and 4 into 2 and 3.
                        dbAccess.executeRequeteAction("UPDATE LGNDEVISFOUR SET RANG = RANG - 1 WHERE RANG > " & _
                        dst.Tables(0).Rows(j).Item("RANG") & " AND IDLGNDEVISFOUR IN " & CodeLigne.ToString)
                        dbAccess.executeRequeteAction("UPDATE LGNDEVISFOUR SET IDREFPARENT = IDREFPARENT - 1 " & _
                        "WHERE IDREFPARENT > " & dst.Tables(0).Rows(j).Item("RANG") & _
                        " AND IDLGNDEVISFOUR IN " & CodeLigne.ToString)
                        ' The in-memory ranks are shifted the same way, so later iterations
                        ' compare against the ranks now stored in the database. Rows with a NULL
                        ' rank are skipped.
                        Dim RangSuppr As Integer = CInt(dst.Tables(0).Rows(j).Item("RANG"))
                        For k = 0 To dst.Tables(0).Rows.Count - 1
                            If Not IsDBNull(dst.Tables(0).Rows(k).Item("RANG")) AndAlso CInt(dst.Tables(0).Rows(k).Item("RANG")) > RangSuppr Then
                                dst.Tables(0).Rows(k).Item("RANG") = CInt(dst.Tables(0).Rows(k).Item("RANG")) - 1
                            End If
                        Next
                    Else
                        ' The line stays for the other suppliers of the principal. Its condition,
                        ' currency, quantity, price, unit, bounds, MOQ, lead time and supplier are
                        ' set to NULL and SELECTION to 0, stamped with the user and the current
                        ' time.
                        dbAccess.executeRequeteAction("UPDATE LGNDEVISFOUR SET " & _
                        "IDCOND = NULL, IDDEVISE = NULL, QTE = NULL, PRIXUNIT = NULL, IDUOM = NULL, " & _
                        "BORNEMIN = NULL, BORNEMAX = NULL, SELECTION = 0, MOQ = NULL, DELAIS = NULL, " & _
                        "IDFOUR = NULL, [USER] = " & IDUser & ", DATE = """ & System.DateTime.Now & """ " & _
                        "WHERE IDLGNDEVISFOUR = " & dst.Tables(0).Rows(j).Item("IDLGNDEVISFOUR"))
                    End If
                End If
            Next j

            ' The request's child rows are deleted before the DEVISFOUR row they reference.
            dbAccess.executeRequeteAction("DELETE FROM INFOSENVOIDEVISFOUR WHERE IDDEVISFOUR = " & IDRFQ)
            dbAccess.executeRequeteAction("DELETE FROM INFOSDEVISFOUR WHERE IDDEVISFOUR = " & IDRFQ)
            dbAccess.executeRequeteAction("DELETE FROM CONTACTDEVISFOUR WHERE IDDEVISFOUR = " & IDRFQ)
            dbAccess.executeRequeteAction("DELETE FROM DEVISFOUR WHERE IDDEVISFOUR = " & IDRFQ)

            ' If this was the last request under its principal, the principal's remaining lines
            ' and then the principal itself are deleted too. The principal's ID comes from the
            ' first row read above.
            If dbAccess.executeRequeteSelectUnique("SELECT COUNT(IDDEVISFOUR) FROM DEVISFOUR WHERE IDDEVISFOURPRINCIPAL = " & dst.Tables(0).Rows(0).Item("IDDEVISFOURPRINCIPAL")) = 0 Then
                dbAccess.executeRequeteAction("DELETE FROM LGNDEVISFOUR WHERE IDDEVISFOUR = " & dst.Tables(0).Rows(0).Item("IDDEVISFOURPRINCIPAL"))
                dbAccess.executeRequeteAction("DELETE FROM DEVISFOURPRINCIPAL WHERE IDDEVISFOURPRINCIPAL = " & dst.Tables(0).Rows(0).Item("IDDEVISFOURPRINCIPAL"))
            End If
        End If
    End Function

    ''' <summary>
    ''' Enregistre les contacts
    ''' </summary>
    ''' <param name="IDUser">Utilisateur concerné</param>
    Protected Sub EnregistreContacts(ByVal IDUser As Integer)

        ' Writes each entry of Contact with one of three actions chosen per element: delete,
        ' update or insert. Nothing happens when Contact is Nothing.
        Dim i As Integer

        If Me.Contact IsNot Nothing Then
            For i = 0 To Contact.GetUpperBound(0)
                Me.Contact(i).setAccesBD(Me.dbAccess)
                ' In Visual Basic, a string compared with Nothing is equal when it is Nothing or
                ' empty. A contact whose name was cleared is therefore deleted, matched by its
                ' IDContact.
                If Me.Contact(i).Nom = Nothing Then
                    Me.dbAccess.executeRequeteAction("DELETE FROM CONTACTDEVISFOUR WHERE IDCONTACT = " & Me.Contact(i).IDContact)
                ElseIf Me.Contact(i).IDContact <> 0 Then
                    StringBuilder = New StringBuilder
                    StringBuilder.Append("UPDATE CONTACTDEVISFOUR SET IDPAYS = ").Append(Me.Contact(i).IDPays).Append(", ")
                    StringBuilder.Append("NOM = """).Append(EchappeSQL(Me.Contact(i).Nom)).Append(""", ")
                    StringBuilder.Append("PRENOM = """).Append(EchappeSQL(Me.Contact(i).Prenom)).Append(""", ")
                    StringBuilder.Append("FONCTION = """).Append(EchappeSQL(Me.Contact(i).Fonction)).Append(""", ")
                    StringBuilder.Append("ADRESSE1 = """).Append(EchappeSQL(Me.Contact(i).Adresse1)).Append(""", ")
                    StringBuilder.Append("ADRESSE2 = """).Append(EchappeSQL(Me.Contact(i).Adresse2)).Append(""", ")
                    StringBuilder.Append("ADRESSE3 = """).Append(EchappeSQL(Me.Contact(i).Adresse3)).Append(""", ")
                    StringBuilder.Append("ZC = """).Append(EchappeSQL(Me.Contact(i).ZC)).Append(""", ")
                    StringBuilder.Append("VILLE = """).Append(EchappeSQL(Me.Contact(i).Ville)).Append(""", ")
                    StringBuilder.Append("ETAT = """).Append(EchappeSQL(Me.Contact(i).Etat)).Append(""", ")
                    StringBuilder.Append("TEL = """).Append(EchappeSQL(Me.Contact(i).Tel)).Append(""", ")
                    StringBuilder.Append("DOMICILE = """).Append(EchappeSQL(Me.Contact(i).Domicile)).Append(""", ")
                    StringBuilder.Append("MOBILE = """).Append(EchappeSQL(Me.Contact(i).Portable)).Append(""", ")
                    StringBuilder.Append("FAX = """).Append(EchappeSQL(Me.Contact(i).Fax)).Append(""", ")
                    StringBuilder.Append("MAIL = """).Append(EchappeSQL(Me.Contact(i).Mail)).Append(""", ")
                    ' Convert.ToSingle turns the Boolean into 1 or 0 for the DEFAUT column.
                    StringBuilder.Append("DEFAUT = ").Append(System.Convert.ToSingle(Me.Contact(i).Defaut)).Append(", ")
                    StringBuilder.Append("SITA = """).Append(EchappeSQL(Me.Contact(i).SITA)).Append(""", ")
                    StringBuilder.Append("IDDEPARTEMENT = ").Append(Me.Contact(i).IDDepartement).Append(", ")
                    StringBuilder.Append("NOTE = """).Append(EchappeSQL(Me.Contact(i).Note)).Append(""", ")
                    StringBuilder.Append("IDSITE = ").Append(Me.Contact(i).IDSite).Append(", ")
                    StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
                    StringBuilder.Append("DATE = """).Append(System.DateTime.Now).Append(""" ")
                    StringBuilder.Append("WHERE CONTACTDEVISFOUR.IDCONTACT = ").Append(Me.Contact(i).IDContact)

                    Me.dbAccess.executeRequeteAction(StringBuilder.ToString)
                Else
                    Tool.setAccesBD(Me.dbAccess)
                    ' The new ID is stored on the contact itself. A later save or modify of the
                    ' same object therefore updates this row instead of inserting a second one.
                    Me.Contact(i).IDContact = Tool.getFirstID("CONTACTDEVISFOUR", "IDCONTACT")

                    StringBuilder = New StringBuilder
                    StringBuilder.Append("INSERT INTO CONTACTDEVISFOUR(IDCONTACT, IDPAYS, NOM, PRENOM, FONCTION, ADRESSE1, ADRESSE2, ")
                    StringBuilder.Append("ADRESSE3, ZC, VILLE, ETAT, TEL, DOMICILE, MOBILE, FAX, MAIL, DEFAUT, SITA, IDDEPARTEMENT, ")
                    StringBuilder.Append("NOTE, IDDEVISFOUR, IDTIERS, IDSITE, [USER], DATE) VALUES(")
                    StringBuilder.Append(Me.Contact(i).IDContact).Append(", ")
                    StringBuilder.Append(Me.Contact(i).IDPays).Append(", ")
                    StringBuilder.Append("""").Append(EchappeSQL(Me.Contact(i).Nom)).Append(""", ")
                    StringBuilder.Append("""").Append(EchappeSQL(Me.Contact(i).Prenom)).Append(""", ")
                    StringBuilder.Append("""").Append(EchappeSQL(Me.Contact(i).Fonction)).Append(""", ")
                    StringBuilder.Append("""").Append(EchappeSQL(Me.Contact(i).Adresse1)).Append(""", ")
                    StringBuilder.Append("""").Append(EchappeSQL(Me.Contact(i).Adresse2)).Append(""", ")
                    StringBuilder.Append("""").Append(EchappeSQL(Me.Contact(i).Adresse3)).Append(""", ")
                    StringBuilder.Append("""").Append(EchappeSQL(Me.Contact(i).ZC)).Append(""", ")
                    StringBuilder.Append("""").Append(EchappeSQL(Me.Contact(i).Ville)).Append(""", ")
                    StringBuilder.Append("""").Append(EchappeSQL(Me.Contact(i).Etat)).Append(""", ")
                    StringBuilder.Append("""").Append(EchappeSQL(Me.Contact(i).Tel)).Append(""", ")
                    StringBuilder.Append("""").Append(EchappeSQL(Me.Contact(i).Domicile)).Append(""", ")
                    StringBuilder.Append("""").Append(EchappeSQL(Me.Contact(i).Portable)).Append(""", ")
                    StringBuilder.Append("""").Append(EchappeSQL(Me.Contact(i).Fax)).Append(""", ")
                    StringBuilder.Append("""").Append(EchappeSQL(Me.Contact(i).Mail)).Append(""", ")
                    StringBuilder.Append(System.Convert.ToSingle(Me.Contact(i).Defaut)).Append(", ")
                    StringBuilder.Append("""").Append(EchappeSQL(Me.Contact(i).SITA)).Append(""", ")
                    StringBuilder.Append(Me.Contact(i).IDDepartement).Append(", ")
                    StringBuilder.Append("""").Append(EchappeSQL(Me.Contact(i).Note)).Append(""", ")
                    ' The new contact is tied to IDRFQ, which must already hold the request's ID.
                    StringBuilder.Append(Me.IDRFQ).Append(", ")
                    StringBuilder.Append(Me.Contact(i).IDTiers).Append(", ")
                    StringBuilder.Append(Me.Contact(i).IDSite).Append(", ")
                    StringBuilder.Append(IDUser).Append(", ")
                    StringBuilder.Append("""").Append(System.DateTime.Now).Append(""")")

                    Me.dbAccess.executeRequeteAction(StringBuilder.ToString)
                End If
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Enregistre la methode d'envoi
    ''' </summary>
    ''' <param name="InfosEnvoi">Infos concernant l'e-mail lors de l'envoi</param>
    ''' <param name="IDRFQ">IDDevisFour concerné</param>
    Public Sub EnregistreInfosEnvoi(ByVal InfosEnvoi As SEnvoi, ByVal IDRFQ As Integer)
        ' Records one sending event, but only when an operator is given; a zero IDOperateur means
        ' nothing is logged. The enum is turned into its stored code and the row is inserted under
        ' a freshly allocated IDENVOI. EnregistreAutre then fills AUTRE on that same row.
        If InfosEnvoi.IDOperateur <> 0 Then
            Dim Methode As String
            ' A value outside the four cases leaves Methode as Nothing, which concatenates as an
            ' empty string between the quotes.
            Select Case InfosEnvoi.Methode
                Case MethodEnvoi.Autre
                    Methode = "AUTR"
                Case MethodEnvoi.Fax
                    Methode = "FAX"
                Case MethodEnvoi.Mail
                    Methode = "MAIL"
                Case MethodEnvoi.SITA
                    Methode = "SITA"
            End Select

            Tool.setAccesBD(dbAccess)
            Dim IDEnvoi As Integer = Tool.getFirstID("INFOSENVOIDEVISFOUR", "IDENVOI")
            ' IDRFQ here is the parameter, not the field; save and modify both pass Me.IDRFQ.
            ' Remarque is escaped like the other text values, and DateEnvoi is written as its
            ' current-culture text.
            dbAccess.executeRequeteAction("INSERT INTO INFOSENVOIDEVISFOUR(IDENVOI, IDDEVISFOUR, IDOPERATEUR, METHODE, DATEENVOI, REMARQUE, NUMVERSION) VALUES(" & _
                IDEnvoi & ", " & IDRFQ & ", " & _
                InfosEnvoi.IDOperateur & ", """ & Methode & """, """ & _
                InfosEnvoi.DateEnvoi & """, """ & EchappeSQL(InfosEnvoi.Remarque) & """, " & _
                InfosEnvoi.NumVersion & ")")
            ' AUTRE is written afterwards through a parameterised command, so its text needs no
            ' escaping. The row must already exist for the update to find it.
            EnregistreAutre(dbAccess, "INFOSENVOIDEVISFOUR", IDEnvoi, InfosEnvoi.Autre)
        End If
    End Sub

    ''' <summary>
    ''' Donne l'accès à la BD
    ''' </summary>
    ''' <param name="dbAccess"></param>
    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        ' Replaces the connection used by every query of this object. toPO passes the same
        ' connection on to the documents it builds.
        Me.dbAccess = dbAccess
    End Sub

    ''' <summary>
    ''' Teste si le RFQ existe déjà en BD
    ''' </summary>
    Private Function DejaPresent() As Boolean
        ' Looks for any DEVISFOUR row with the same NUMDOC. A match yields 1, which becomes True
        ' when the Integer is returned as the Boolean result; 0 becomes False.
        Dim IDTemp As Integer
        Me.StringBuilder = New StringBuilder
        StringBuilder.Append("SELECT 1 FROM DEVISFOUR WHERE DEVISFOUR.NUMDOC = """).Append(EchappeSQL(Me.Numero)).Append("""")
        IDTemp = CInt(Me.dbAccess.executeRequeteSelectUnique(StringBuilder.ToString))
        Return IDTemp
    End Function

    ''' <summary>
    ''' Stores the text of the Other sending method on a sending row (of INFOSENVOIDEVISFOUR or
    ''' INFOSENVOICMDFOUR), in the caller's transaction while that one is live.
    ''' </summary>
    Friend Shared Sub EnregistreAutre(ByVal dbAccess As CDBAccess, ByVal Table As String, ByVal IDEnvoi As Integer, ByVal Autre As String)
        ' Runs the update on dbAccess's own connection. A SqlTransaction whose Connection is
        ' Nothing has already been committed or rolled back, so it is dropped and the command runs
        ' without a transaction instead of being handed a finished one.
        Dim Transaction As SqlClient.SqlTransaction = dbAccess.transaction
        If Transaction IsNot Nothing AndAlso Transaction.Connection Is Nothing Then Transaction = Nothing
        ' The table name is part of the command text, while the text and the ID are passed as
        ' parameters.
        Using cmd As New SqlClient.SqlCommand("UPDATE " & Table & " SET AUTRE = @AUTRE WHERE IDENVOI = @IDENVOI", dbAccess.connection, Transaction)
            ' A Nothing Autre is stored as an empty string.
            cmd.Parameters.AddWithValue("@AUTRE", If(Autre, ""))
            cmd.Parameters.AddWithValue("@IDENVOI", IDEnvoi)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Double les guillemets d'une valeur texte insérée dans une requête
    ''' </summary>
    Private Shared Function EchappeSQL(ByVal Valeur As String) As String
        ' Doubles every double quote so the value can sit inside the double-quoted literals the
        ' queries use: ab"c becomes ab""c. Nothing is returned as Nothing, which
        ' StringBuilder.Append adds as no text at all.
        If Valeur Is Nothing Then Return Nothing
        Return Valeur.Replace("""", """""")
    End Function

    ''' <summary>
    ''' Fonction qui permet de générer une PO et/ou une Requisition
    ''' </summary>
    ''' <param name="IDPO">IDPO concerné</param>
    ''' <returns></returns>
    Public Function toPO(ByVal IDPO As Integer, ByVal IDUser As Integer, ByVal CopyContact As Boolean, ByVal CopyComment As Boolean, ByVal CopyLineComment As Boolean) As Integer()

        ' Converts the selected lines of this request into orders and returns their IDs. Index 0
        ' holds the PO passed in or created, index 1 a PO between the two sites, and index 2 the
        ' requisition; Dim TabIDs(2) makes three Integers, so unused slots stay 0. With IDPO 0, a
        ' new PO is created for the supplier. Otherwise the given PO is completed, and when its
        ' site differs from the principal's site, a requisition and an intersite PO are produced
        ' first.
        Dim TabIDs(2) As Integer
        Dim dst As DataSet
        Dim CmdClientLigneNull As CRequisition
        Dim po As CPO
        Dim idlgnPO As StringBuilder

        'récupère les infos du RFQ
        getGeneralInfos("RFQ_PN", IDUser)

        'récupère l'ID dévisfournisseur principal 
        Dim IDDevisFourPrincipal As Integer = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDDEVISFOURPRINCIPAL FROM DEVISFOUR WHERE IDDEVISFOUR = " & IDRFQ), 0))
        'récupère l'ID du site du devisfournisseur principal
        Me.IDSite = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDSITE FROM DEVISFOURPRINCIPAL WHERE IDDEVISFOURPRINCIPAL = " & IDDevisFourPrincipal), 0))

        'récupère toutes les infos des lignes
        Lignes = getInfosLigne(IDDevisFourPrincipal)

        'si on doit copier la tierce
        If CopyContact Then
            ' Reloads Contact from the request only when asked. Otherwise Contact keeps whatever
            ' the caller put in it, and that is what createPO copies.
            getInfosContact("RFQ_CONTACT", IDUser)
        End If

        'création de la po
        'new po
        po = New CPO
        po.IDPO = IDPO
        ' IDPO 0 means there is no target PO. createPO builds a new one in memory, and it is saved
        ' here, with the value returned by save stored as its ID.
        If IDPO = 0 Then
            'Appel de la procedure de création d'une PO
            po = Me.createPO(IDFournisseur, IDSite, Contact, CopyComment, CopyLineComment, IDUser)
            'save de la po
            po.setAccesBD(dbAccess)
            TabIDs(0) = po.save(IDUser, True)

            'pour chaque ligne du rfq, si t'es selectionnée, tu vas chercher l'idlgne de la cmd du rfq : concaténer pour la requete
            idlgnPO = New StringBuilder
            ' Joins the selected RFQ line IDs into a list for the IN clause. With 501 and 502 it
            ' reads "501, 502".
            idlgnPO.Append(TabIDLigneRFQ(0))
            Dim i As Integer
            For i = 1 To TabIDLigneRFQ.Count - 1
                idlgnPO.Append(", ").Append(TabIDLigneRFQ(i))
            Next

            'executer requete
            dst = dbAccess.executeRequeteSelect("SELECT IDLGNCMDFOUR FROM LGNCMDFOUR WHERE IDCMDFOUR = " & po.IDPO & " AND IDLGNDEVISFOUR IN(" & _
            idlgnPO.ToString & ") ORDER BY RANG ASC")

            Dim h As Integer
            For h = 0 To dst.Tables(0).Rows.Count - 1
                dbAccess.executeRequeteAction("UPDATE LGNCMDFOUR SET IDKITPARENT = " & dst.Tables(0).Rows(h).Item("IDLGNCMDFOUR") & " WHERE IDKITPARENT = " & TabIDLigneRFQ(h))
            Next

            idlgnPO = Nothing
            ' Cleared so that the next createPO or completePO call starts from a fresh list.
            TabIDLigneRFQ = Nothing
            dst = Nothing

            'maj des ids lignes dans la table lgnrfqfour
            If po.Lignes IsNot Nothing Then
                Dim k As Integer
                ' Writes each PO line's ID back onto the RFQ line it came from, found through the
                ' IDLigneRFQ that createPO set.
                For k = 0 To po.Lignes.GetUpperBound(0)
                    dbAccess.executeRequeteAction("UPDATE LGNDEVISFOUR SET " & _
                    "IDLGNCMDFOUR = " & po.Lignes(k).IDLigne & _
                    " WHERE IDLGNDEVISFOUR = " & po.Lignes(k).IDLigneRFQ)
                Next
            End If
        Else
            'récupère l'ID du site de la po
            Dim IDSitePO As Integer = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDSITE FROM DEVISFOURPRINCIPAL WHERE IDDEVISFOURPRINCIPAL = " & IDDevisFourPrincipal), 0))
            'récupère l'ID du site de la requistion
            Dim IDSiteCmd As Integer = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDSITE FROM CMDFOUR WHERE IDCMDFOUR = " & po.IDPO), 0))
            'si les deux ID sont différents alors on crée une requistion
            If IDSiteCmd <> IDSitePO Then
                ' Reached when the PO's site differs from the principal's site. A requisition with
                ' the principal's site as client and the PO's site as its own site is built and
                ' saved, using the principal site's default contact. Then a PO from the PO's site
                ' to the principal's site is reused or created.
                CmdClientLigneNull = New CRequisition
                Dim ContactClient(0) As Third.CContact
                Dim CContactClient As New Third.CContact
                'ajout du contact
                CContactClient.setAccesBD(dbAccess)
                CContactClient.getDefautInfos(IDSitePO)
                ContactClient(0) = CContactClient
                'appel de la procedure de creation de requistion
                CmdClientLigneNull = Me.createRequisition(IDSitePO, IDSiteCmd, ContactClient, CopyComment, CopyLineComment, IDUser)
                'save de la requisition
                CmdClientLigneNull.setAccesBD(dbAccess)
                ' SaveNew returns the saved requisition, whose IDCmdClient goes into slot 2.
                TabIDs(2) = CmdClientLigneNull.SaveNew(IDUser).IDCmdClient

                ' Status 13 and the current user are set right after saving, overriding the status
                ' given in createRequisition.
                dbAccess.executeRequeteAction("UPDATE CMDCLIENT SET IDOPSTATUT = " & IDUser & ", IDSTATUT = " & 13 & _
                " WHERE IDCMDCLIENT = " & CmdClientLigneNull.IDCmdClient)

                'vérifier si une po pour ce site existe
                Dim POexistante As New CPO
                ' Takes the most recent PO with status 30 whose supplier is the PO's site and
                ' whose site is the principal's site. A result of 0 means no such PO exists.
                POexistante.IDPO = CType(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT TOP 1 IDCMDFOUR FROM CMDFOUR LEFT JOIN STATUT ON CMDFOUR.IDSTATUT = STATUT.IDSTATUT " & _
                "WHERE CMDFOUR.IDSTATUT = " & 30 & " AND IDFOUR = " & IDSiteCmd & "AND IDSITE = " & IDSitePO & " ORDER BY DATE DESC"), 0), Integer)
                'Si une PO existe pour ce site on la prend, si elle n'existe pas on en créer une
                If POexistante.IDPO = 0 Then
                    ' When no such PO exists, one is created with the PO's site as supplier and
                    ' the principal's site as owner, using the PO site's default contact, and then
                    ' saved.
                    Dim ContactPO(0) As Third.CContact
                    Dim CContactPO As New Third.CContact
                    'ajout du contact
                    CContactPO.setAccesBD(dbAccess)
                    CContactPO.getDefautInfos(IDSiteCmd)
                    ContactPO(0) = CContactPO
                    'appel de la procedure de creation de la PO
                    POexistante = Me.createPO(IDSiteCmd, IDSitePO, ContactPO, CopyComment, CopyLineComment, IDUser)
                    'save de la PO
                    POexistante.setAccesBD(dbAccess)
                    TabIDs(1) = POexistante.save(IDUser, False)
                Else
                    'Completed the existing PO
                    POexistante = completePO(POexistante.IDPO, False, CopyComment, CopyLineComment, IDUser)
                    ' The PO that was found is completed with the selected lines, without copying
                    ' contacts, and saved through modify.
                    POexistante.modify(IDUser, False)
                    TabIDs(1) = POexistante.IDPO
                End If

                idlgnPO = New StringBuilder
                ' Same positional relinking of kit parents as for a new PO, this time against the
                ' intersite PO's lines.
                idlgnPO.Append(TabIDLigneRFQ(0))
                Dim iPO As Integer
                For iPO = 1 To TabIDLigneRFQ.Count - 1
                    idlgnPO.Append(", ").Append(TabIDLigneRFQ(iPO))
                Next

                'executer requete
                dst = dbAccess.executeRequeteSelect("SELECT IDLGNCMDFOUR FROM LGNCMDFOUR WHERE IDCMDFOUR = " & POexistante.IDPO & " AND IDLGNDEVISFOUR IN(" & _
                idlgnPO.ToString & ") ORDER BY RANG ASC")

                Dim hPO As Integer
                For hPO = 0 To dst.Tables(0).Rows.Count - 1
                    dbAccess.executeRequeteAction("UPDATE LGNCMDFOUR SET IDKITPARENT = " & dst.Tables(0).Rows(hPO).Item("IDLGNCMDFOUR") & " WHERE IDKITPARENT = " & TabIDLigneRFQ(hPO))
                Next

                idlgnPO = Nothing
                ' TabIDLigneRFQ is cleared here as well. completePO below rebuilds it before the
                ' target PO is relinked, so that call has to come first.
                TabIDLigneRFQ = Nothing
                dst = Nothing

                'maj des ids lignes dans la table lgnrfqfour
                If POexistante.Lignes IsNot Nothing Then
                    Dim j As Integer
                    For j = 0 To POexistante.Lignes.GetUpperBound(0)
                        dbAccess.executeRequeteAction("UPDATE LGNDEVISFOUR SET " & _
                        "IDLGNCMDFOUR = " & POexistante.Lignes(j).IDLigne & _
                        " WHERE IDLGNDEVISFOUR = " & POexistante.Lignes(j).IDLigneRFQ)
                    Next
                End If
                POexistante = Nothing
            End If

            ' The target PO is completed last. completePO rebuilds TabIDLigneRFQ, and StatutMAJ
            ' stops it from writing the RFQ status again if the intersite branch already did.
            po = Me.completePO(IDPO, CopyContact, CopyComment, CopyLineComment, IDUser)
            po.modify(IDUser, True)
            TabIDs(0) = po.IDPO

            'pour chaque ligne du rfq, si t'es selectionnée, tu vas chercher l'idlgne de la cmd du rfq : concaténer pour la requete
            idlgnPO = New StringBuilder
            ' Positional relinking of kit parents for the target PO, as in the new-PO branch.
            idlgnPO.Append(TabIDLigneRFQ(0))
            Dim i As Integer
            For i = 1 To TabIDLigneRFQ.Count - 1
                idlgnPO.Append(", ").Append(TabIDLigneRFQ(i))
            Next

            'executer requete
            dst = dbAccess.executeRequeteSelect("SELECT IDLGNCMDFOUR FROM LGNCMDFOUR WHERE IDCMDFOUR = " & po.IDPO & " AND IDLGNDEVISFOUR IN(" & _
            idlgnPO.ToString & ") ORDER BY RANG ASC")

            Dim h As Integer
            For h = 0 To dst.Tables(0).Rows.Count - 1
                dbAccess.executeRequeteAction("UPDATE LGNCMDFOUR SET IDKITPARENT = " & dst.Tables(0).Rows(h).Item("IDLGNCMDFOUR") & " WHERE IDKITPARENT = " & TabIDLigneRFQ(h))
            Next

            idlgnPO = Nothing
            TabIDLigneRFQ = Nothing
            dst = Nothing


            'maj des ids lignes de requisition dans la table lgncmdfour
            If po.Lignes IsNot Nothing AndAlso CmdClientLigneNull IsNot Nothing Then
                Dim k As Integer
                For k = 0 To CmdClientLigneNull.Lignes.GetUpperBound(0)
                    dbAccess.executeRequeteAction("UPDATE LGNCMDFOUR SET " & _
                    "IDLGNCMDCLIENT = " & CmdClientLigneNull.Lignes(k).m_ID & _
                    " WHERE IDLGNCMDFOUR = " & po.Lignes(k).IDLigne)
                Next
            End If

            CmdClientLigneNull = Nothing
        End If

        'on quitte la po
        po = Nothing
        Return TabIDs
    End Function

    ''' <summary>
    ''' Fonction qui crée un PO à partir des infos d'un RFQ
    ''' </summary>
    ''' <param name="IDFour">IDFour concerné</param>
    ''' <param name="IDSitePO">IDSitePO concerné</param>
    ''' <param name="Contact">Contacts concernés</param>
    ''' <returns>PO créée</returns>
    Private Function createPO(ByVal IDFour As Integer, ByVal IDSitePO As Integer, ByRef Contact() As Third.CContact, ByVal CopyComment As Boolean, ByVal CopyLineComment As Boolean, ByVal IDUser As Integer) As CPO

        ' Builds a PO in memory, without saving it, for supplier IDFour at site IDSitePO, from the
        ' selected lines of Lignes. Along the way it refills TabIDLigneRFQ with the IDs of the
        ' copied lines. Once per object, it also sets the RFQ status according to whether every
        ' root line was selected. Contact is taken ByRef and shared with the PO, not copied.
        Dim DocType As CDocType
        Dim lgnrfq As Integer
        Dim po As CPO
        Dim Certif As CCert
        Dim CommentLoop As Integer
        Dim AllSelected As Boolean = True
        Dim IDDepotRFQ As Integer

        'création de la po
        'new po
        po = New CPO
        ' Restarted here so that its order matches the PO line ranks 1, 2, 3 assigned below, which
        ' toPO relies on when pairing lines.
        Me.TabIDLigneRFQ = New ArrayList

        'initialisation du commentaire
        po.Commentaire = "***   This PO has been generated automatically from the RFQ " & Numero & "   ***"
        'ajout du commentaire général du onglet Avis si crochet CopyComment
        If CopyComment Then po.Commentaire &= vbCrLf & Commentaire

        'contact : id lié au document
        po.Contact = Contact
        ' po.Contact is the same array as the argument. Zeroing each IDContact therefore also
        ' changes the caller's array, whether that is Me.Contact or a site's default contact.
        If po.Contact IsNot Nothing Then
            For CommentLoop = 0 To po.Contact.GetUpperBound(0)
                po.Contact(CommentLoop).IDContact = 0
            Next CommentLoop
        End If

        'coordonnées
        po.CoordLiv = New Third.CCoordonnees
        ' CoordLiv and CoordFact are loaded with the site's defaults for "L" and "F", not from the
        ' request's own address.
        po.CoordFact = New Third.CCoordonnees
        'database
        po.CoordLiv.setAccesBD(dbAccess)
        'Récupère coord défaut
        po.CoordLiv.getDefautInfo(IDSitePO, "L"c)
        'database
        po.CoordFact.setAccesBD(dbAccess)
        'Récupère coord défaut
        po.CoordFact.getDefautInfo(IDSitePO, "F"c)

        ' Every date except the order date is cleared. The currency follows the supplier's TIERS
        ' row, and the criticity follows the request's.
        po.DateCmd = System.DateTime.Now
        po.DateACloturerAvant = Nothing
        po.DateEcheance = Nothing
        po.DateLimite = Nothing
        po.DateAccRece = Nothing
        po.IDFournisseur = IDFour
        po.IDDevise = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDDEVISE FROM TIERS WHERE IDTIERS = " & IDFour), 0))
        po.IDSite = IDSitePO
        po.IDCriticite = Me.IDCriticite
        po.InfosStatut.IDStatut = Constantes.Statut.PO.EnCours
        ' The operator text is the creating user's PRENOM and NOM joined by a space.
        po.Operateur = CStr(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT UTILISATEUR.PRENOM + "" "" + UTILISATEUR.NOM FROM UTILISATEUR WHERE IDUTILISATEUR = " & IDUser), 0))

        ' Picks the site's default format flagged DEFAUT = 1: either a BD_PO subtype, or a
        ' BD_Order document type whose subtype ID is -1. getNextDocNumber then draws the PO number
        ' from that format.
        po.IDFormat = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT FORMAT.IDFORMAT FROM FORMAT " & _
        "LEFT JOIN SOUSTYPEDOC ON FORMAT.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC " & _
        "LEFT JOIN TYPEDOC ON FORMAT.IDTYPEDOC = TYPEDOC.IDTYPEDOC WHERE DEFAUT = 1 AND IDSITE = " & po.IDSite & " AND (SOUSTYPEDOC.LIBELLE = 'BD_PO' OR (FORMAT.IDSOUSTYPEDOC = -1 AND TYPEDOC.LIBELLE = 'BD_Order')" & ")"), 0))
        DocType = New CDocType
        DocType.setDBAccess(Me.dbAccess)
        po.Numero = DocType.getNextDocNumber(po.IDFormat, False)

        ' IDTIERS2 of the site's default relation of type 'D' becomes every line's
        ' IDDepotReception.
        IDDepotRFQ = CInt(dbAccess.executeRequeteSelectUnique("SELECT RELATIONTIERS.IDTIERS2 FROM RELATIONTIERS " & _
        "WHERE RELATIONTIERS.TYPE = " & "'D'" & " AND RELATIONTIERS.DEFAUT = 1 AND IDTIERS1 = " & IDSitePO))

        'boucle pour chaque ligne sélectionnée du RFQ
        'ajout des infos au PO
        If Me.Lignes IsNot Nothing Then
            lgnrfq = 0
            For CommentLoop = 0 To Me.Lignes.GetUpperBound(0)
                ' Only selected lines are copied. lgnrfq counts them, so PO ranks run without gaps
                ' for skipped lines: selected lines at positions 0, 2 and 3 become ranks 1, 2 and
                ' 3.
                If Me.Lignes(CommentLoop).Selection = True Then
                    Me.TabIDLigneRFQ.Add(Me.Lignes(CommentLoop).IDLigne)
                    'j'incrémente 
                    lgnrfq += 1
                    ' The PO line array grows by one per copied line, starting from Nothing.
                    If po.Lignes Is Nothing Then ReDim po.Lignes(0) _
                    Else ReDim Preserve po.Lignes(po.Lignes.GetUpperBound(0) + 1)

                    po.Lignes(po.Lignes.GetUpperBound(0)) = New CLignePO
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDPN = Me.Lignes(CommentLoop).IDPN
                    'Le PO créé depuis un RFQ doit contenir l'id du conditionnement du RFQ.
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDCond = Me.Lignes(CommentLoop).IDCond
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDLigneRFQ = Me.Lignes(CommentLoop).IDLigne
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDDevise = Me.Lignes(CommentLoop).IDDevise
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDDepotReception = IDDepotRFQ
                    po.Lignes(po.Lignes.GetUpperBound(0)).Qte = Me.Lignes(CommentLoop).Qte
                    po.Lignes(po.Lignes.GetUpperBound(0)).PrixUnitaire = Me.Lignes(CommentLoop).PrixUnitaire
                    'Le PO créé depuis un RFQ doit contenir l'id de l'UOM du RFQ
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDUOM = Me.Lignes(CommentLoop).IDUOM
                    'on passe aussi l'idunit stock car c'est obligatoire sinon une icone comme quoi une info est obligatoire sur l'unité stock est
                    'affichée à coté du grid
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDStockUOM = Me.Lignes(CommentLoop).IDUOM
                    po.Lignes(po.Lignes.GetUpperBound(0)).MaxQte = Me.Lignes(CommentLoop).MaxQte
                    po.Lignes(po.Lignes.GetUpperBound(0)).MinQte = Me.Lignes(CommentLoop).MinQte
                    po.Lignes(po.Lignes.GetUpperBound(0)).Selection = Me.Lignes(CommentLoop).Selection
                    po.Lignes(po.Lignes.GetUpperBound(0)).MOQ = Me.Lignes(CommentLoop).MOQ
                    po.Lignes(po.Lignes.GetUpperBound(0)).Delais = Me.Lignes(CommentLoop).Delais
                    ' The kit parent is copied as loaded from IDKITPARENT, which toPO later
                    ' rewrites to PO line IDs after saving.
                    po.Lignes(po.Lignes.GetUpperBound(0)).RangKitParent = Me.Lignes(CommentLoop).RangKitParent
                    po.Lignes(po.Lignes.GetUpperBound(0)).Kit = Me.Lignes(CommentLoop).Kit
                    po.Lignes(po.Lignes.GetUpperBound(0)).Rang = lgnrfq
                    ' Every copied line gets priority 1 here; completePO is where a repeated part
                    ' number gets a higher one.
                    po.Lignes(po.Lignes.GetUpperBound(0)).Priorite = 1
                    'certification
                    Certif = Me.Lignes(CommentLoop).certif
                    'on précise que l'on doit chercher les infos dans une autre table que celle du type d'objet
                    Certif.isFromOtherTable = True
                    ' isFromOtherTable is set on the RFQ line's own object before Copy, so the RFQ
                    ' line keeps the flag as well.
                    po.Lignes(po.Lignes.GetUpperBound(0)).Certif = Certif.Copy

                    ' IDLigneRFQ was already set above. When the PO's site is not the principal's
                    ' site, the line also receives the principal's site as IDTiersDestination.
                    If po.IDSite = Me.IDSite Then
                        'si c'est le même site 
                        po.Lignes(po.Lignes.GetUpperBound(0)).IDLigneRFQ = Me.Lignes(CommentLoop).IDLigne
                    Else
                        po.Lignes(po.Lignes.GetUpperBound(0)).IDTiersDestination = Me.IDSite
                    End If

                    'add des commentaires de lignes uniquement si crochet
                    If CopyLineComment Then
                        If Me.Lignes(CommentLoop).Commentaires IsNot Nothing Then
                            ' The comment array is sized like the RFQ line's, and rank and text
                            ' are copied one by one.
                            ReDim po.Lignes(po.Lignes.GetUpperBound(0)).Commentaires(Me.Lignes(CommentLoop).Commentaires.GetUpperBound(0))
                            Dim CptCom As Integer
                            For CptCom = 0 To po.Lignes(po.Lignes.GetUpperBound(0)).Commentaires.GetUpperBound(0)
                                po.Lignes(po.Lignes.GetUpperBound(0)).Commentaires(CptCom).Rang = Me.Lignes(CommentLoop).Commentaires(CptCom).Rang
                                po.Lignes(po.Lignes.GetUpperBound(0)).Commentaires(CptCom).Valeur = Me.Lignes(CommentLoop).Commentaires(CptCom).valeur
                            Next CptCom
                        End If
                    End If
                Else
                    'Si une des lignes RFQ n'est pas sélectionnée alors on ne passe pas le statut du RFQ à soldé
                    If Lignes(CommentLoop).RangParent = 0 Then AllSelected = False
                End If
            Next CommentLoop
        End If

        'update du statut du RFQ seulement si statut est à effectuer : comment savoir si il y a déjà eu une update
        If StatutMAJ = False Then
            ' Status 27 is set when every root line was selected, and 26 otherwise; unselected
            ' alternates do not count. StatutMAJ makes this happen once per object, in whichever
            ' of createPO or completePO runs first.
            If AllSelected Then
                dbAccess.executeRequeteAction("UPDATE DEVISFOUR SET IDSTATUT = " & 27 & " WHERE IDDEVISFOUR = " & IDRFQ)
            Else
                dbAccess.executeRequeteAction("UPDATE DEVISFOUR SET IDSTATUT = " & 26 & " WHERE IDDEVISFOUR = " & IDRFQ)
            End If
            StatutMAJ = True
        End If

        Return po
    End Function

    ''' <summary>
    ''' Fonction qui complete le PO passé en parametre
    ''' </summary>
    ''' <param name="IDPO">IDPO concerné</param>
    ''' <returns>PO modifiée</returns>
    Private Function completePO(ByVal IDPO As Integer, ByVal CopyContact As Boolean, ByVal CopyComment As Boolean, ByVal CopyLineComment As Boolean, ByVal IDUser As Integer) As CPO

        ' Loads the existing PO IDPO and merges the selected lines into it, without saving. A
        ' selected line whose part already appears on the same level is inserted after those lines
        ' with the next priority; otherwise it is appended after the last rank. Existing lines
        ' that were neither shifted nor given comments are dropped from po.Lignes at the end, so
        ' the returned PO holds only changed and new lines.
        Dim AllSelected As Boolean = True
        Dim po As CPO
        Dim TabSiteCmd As ArrayList
        Dim ClientLign As Integer
        Dim lgnRFQ, lgnRFQAjout, NoDeleteRFQ, CommentLoop, CptSuppr As Integer
        Dim IDRangLigneDeDestination, IDRangLigneDeDestinationPN, IDLigneModifie As Integer
        Dim NoSiteTrouve, NoPNTrouve, CancelLineComment As Boolean
        Dim RangLigneModifie As Integer
        Dim Facture, RangMaxPN As Integer
        Dim NewRang, Priorite As Integer
        Dim PNParent, NewRangParent, LigneOriginale As Integer
        Dim UBCommentaires, LgnComment As Integer

        'new po
        po = New CPO
        ' Starts with the index of every existing PO line. An index leaves this list when its
        ' line's rank is shifted or it receives merged comments; whatever is left is removed at
        ' the end.
        TabSiteCmd = New ArrayList
        Me.TabIDLigneRFQ = New ArrayList

        po.IDPO = IDPO
        'setaccess bd
        po.setAccesBD(dbAccess)
        'récup infos po
        po.getPO()

        'ajout du commentaire général du onglet Avis si crochet (CopyComment = True)
        If CopyComment Then
            ' If the PO has no comment yet, the request's comment becomes the PO comment;
            ' otherwise it is added on a new line.
            If po.Commentaire Is Nothing Then po.Commentaire = Me.Commentaire Else po.Commentaire &= vbCrLf & Me.Commentaire
        End If

        'Si le crochet est coché (CopyContact = True)
        If CopyContact Then
            ' Contacts whose IDTIERS is already on the PO are removed from Me.Contact before the
            ' rest are handed over, so the same third party is not added twice.
            Dim TabNewIDTiers As New ArrayList
            Dim DSTempo As New DataSet
            DSTempo = dbAccess.executeRequeteSelect("SELECT IDTIERS FROM CONTACTCMDFOUR WHERE IDCMDFOUR = " & po.IDPO)
            For CommentLoop = 0 To DSTempo.Tables(0).Rows.Count - 1
                TabNewIDTiers.Add(DSTempo.Tables(0).Rows(CommentLoop).Item("IDTIERS"))
            Next CommentLoop
            DSTempo = Nothing
            Dim TabIndexDejaPresent As New ArrayList
            Dim CptD As Integer
            If Me.Contact IsNot Nothing Then
                For CptD = 0 To Me.Contact.GetUpperBound(0)
                    If TabNewIDTiers.Contains(Me.Contact(CptD).IDTiers) Then
                        TabIndexDejaPresent.Add(CptD)
                    End If
                Next CptD
            End If
            Dim CptE As Integer
            ' Removal runs from the last recorded index down, so earlier indexes stay valid while
            ' elements shift. For example, third parties 10, 20 and 30, with 20 already on the PO,
            ' leave 10 and 30. Removing the only remaining contact sets Contact to Nothing.
            For CptE = TabIndexDejaPresent.Count - 1 To 0 Step -1
                For NoDeleteRFQ = TabIndexDejaPresent(CptE) + 1 To Me.Contact.GetUpperBound(0)
                    Me.Contact(NoDeleteRFQ - 1) = Me.Contact(NoDeleteRFQ)
                Next NoDeleteRFQ
                If Me.Contact.GetUpperBound(0) > 0 Then
                    ReDim Preserve Me.Contact(Me.Contact.GetUpperBound(0) - 1)
                Else
                    Me.Contact = Nothing
                End If
            Next CptE
            ' As in createPO, po.Contact shares the array, so the zeroed IDs also show in
            ' Me.Contact.
            po.Contact = Me.Contact
            If po.Contact IsNot Nothing Then
                For CommentLoop = 0 To po.Contact.GetUpperBound(0)
                    po.Contact(CommentLoop).IDContact = 0
                Next CommentLoop
            End If
        End If

        'boucle pour chaque ligne sélectionnée du RFQ
        'ajout des infos au PO
        If Me.Lignes IsNot Nothing Then
            NoSiteTrouve = False
            CancelLineComment = False
            NoPNTrouve = False
            ' A PO without lines has nothing to match, so CancelLineComment skips the search and
            ' every selected line is appended.
            If po.Lignes Is Nothing Then
                CancelLineComment = True
            Else
                For CommentLoop = 0 To po.Lignes.GetUpperBound(0) _
                Step 1
                    TabSiteCmd.Add(CommentLoop)
                Next CommentLoop
                ' IDRangLigneDeDestination starts at the rank of the last existing line, which is
                ' where appended lines follow.
                IDRangLigneDeDestination = po.Lignes(po.Lignes.GetUpperBound(0)).Rang
            End If

            For ClientLign = 0 To Me.Lignes.GetUpperBound(0)
                If Me.Lignes(ClientLign).Selection = True Then
                    Me.TabIDLigneRFQ.Add(Me.Lignes(ClientLign).IDLigne)
                    'recherche du PN dans la PO
                    If CancelLineComment = False Then
                        For lgnRFQ = 0 To po.Lignes.GetUpperBound(0) Step 1
                            ' Finds the first PO line with the same part on the same level: both
                            ' roots (RangParent 0) or both alternates.
                            If po.Lignes(lgnRFQ).IDPN = Me.Lignes(ClientLign).IDPN AndAlso (po.Lignes(lgnRFQ).RangParent <> 0) = (Me.Lignes(ClientLign).RangParent <> 0) Then
                                NoSiteTrouve = True
                                IDRangLigneDeDestinationPN = po.Lignes(lgnRFQ).Rang
                                IDLigneModifie = lgnRFQ
                                Exit For
                            End If
                        Next
                    End If

                    If NoSiteTrouve = True Then
                        ' Scans on from that line. An exact match on part, condition and unit
                        ' stops the scan and moves lgnRFQ to it. Lines of the same part seen
                        ' before that point record the highest rank with its priority, the lowest
                        ' rank with its index, and the parent rank of alternates.
                        For lgnRFQAjout = lgnRFQ To po.Lignes.GetUpperBound(0)
                            If po.Lignes(lgnRFQAjout).IDPN = Me.Lignes(ClientLign).IDPN AndAlso po.Lignes(lgnRFQAjout).IDCond = Me.Lignes(ClientLign).IDCond AndAlso po.Lignes(lgnRFQAjout).IDUOM = Me.Lignes(ClientLign).IDUOM Then
                                NoPNTrouve = True
                                lgnRFQ = lgnRFQAjout
                                Exit For
                            End If
                            If po.Lignes(lgnRFQAjout).IDPN = Me.Lignes(ClientLign).IDPN Then
                                If po.Lignes(lgnRFQAjout).Rang > RangMaxPN Then
                                    RangMaxPN = po.Lignes(lgnRFQAjout).Rang
                                    Facture = po.Lignes(lgnRFQAjout).Priorite
                                End If
                                If po.Lignes(lgnRFQAjout).Rang < IDRangLigneDeDestinationPN Then
                                    IDRangLigneDeDestinationPN = po.Lignes(lgnRFQAjout).Rang
                                    IDLigneModifie = lgnRFQAjout
                                End If

                                If po.Lignes(lgnRFQAjout).RangParent <> 0 Then
                                    RangLigneModifie = po.Lignes(lgnRFQAjout).RangParent
                                End If
                            End If
                        Next

                        ' With an exact match, the scan restarts from it and considers only exact
                        ' matches, so the insertion point becomes the highest rank among them.
                        If NoPNTrouve Then
                            For lgnRFQAjout = lgnRFQ To po.Lignes.GetUpperBound(0)
                                If po.Lignes(lgnRFQAjout).IDPN = Me.Lignes(ClientLign).IDPN AndAlso po.Lignes(lgnRFQAjout).IDCond = Me.Lignes(ClientLign).IDCond AndAlso po.Lignes(lgnRFQAjout).IDUOM = Me.Lignes(ClientLign).IDUOM Then
                                    If po.Lignes(lgnRFQAjout).Rang > RangMaxPN Then
                                        RangMaxPN = po.Lignes(lgnRFQAjout).Rang
                                        Facture = po.Lignes(lgnRFQAjout).Priorite
                                    End If
                                    If po.Lignes(lgnRFQAjout).Rang < IDRangLigneDeDestinationPN Then
                                        IDRangLigneDeDestinationPN = po.Lignes(lgnRFQAjout).Rang
                                        IDLigneModifie = lgnRFQAjout
                                    End If

                                    If po.Lignes(lgnRFQAjout).RangParent <> 0 Then
                                        RangLigneModifie = po.Lignes(lgnRFQAjout).RangParent
                                    End If
                                End If
                            Next
                        End If

                        ' The new line goes right after the highest rank found, with the next
                        ' priority. For example, same-part lines at ranks 1 and 2 with priorities
                        ' 1 and 2, plus another part at rank 3, give NewRang 3 and priority 3, and
                        ' the other part moves to rank 4.
                        NewRang = RangMaxPN + 1
                        Priorite = Facture + 1
                        'décale les rangs des lignes suivantes
                        For lgnRFQAjout = lgnRFQ + 1 To po.Lignes.GetUpperBound(0)
                            If po.Lignes(lgnRFQAjout).Rang >= NewRang Then
                                po.Lignes(lgnRFQAjout).Rang += 1
                                If TabSiteCmd.Contains(lgnRFQAjout) Then
                                    TabSiteCmd.RemoveAt(TabSiteCmd.IndexOf(lgnRFQAjout))
                                End If
                            End If
                            If po.Lignes(lgnRFQAjout).RangParent >= NewRang Then
                                po.Lignes(lgnRFQAjout).RangParent += 1
                            End If
                        Next
                    Else
                        ' When no line has that part, the new line takes the rank after the last
                        ' one placed, with priority 1. A root line remembers its part and rank in
                        ' PNParent and NewRangParent. An alternate walks back to its root in
                        ' Lignes and, if that root is the one just remembered, takes NewRangParent
                        ' as its parent rank.
                        NewRang = IDRangLigneDeDestination + 1
                        Priorite = 1
                        If Me.Lignes(ClientLign).RangParent = 0 Then
                            PNParent = Me.Lignes(ClientLign).IDPN
                            NewRangParent = NewRang
                        Else
                            LigneOriginale = ClientLign
                            While LigneOriginale >= 0 AndAlso Me.Lignes(LigneOriginale).RangParent <> 0
                                LigneOriginale -= 1
                            End While
                            If Me.Lignes(LigneOriginale).IDPN = PNParent Then
                                RangLigneModifie = NewRangParent
                            End If
                        End If
                    End If

                    ' IDTIERS2 of the PO site's default 'D' relation, looked up again for each
                    ' line.
                    Dim IDDepotRFQ As Integer = CInt(dbAccess.executeRequeteSelectUnique("SELECT RELATIONTIERS.IDTIERS2 FROM RELATIONTIERS " & _
                    "WHERE RELATIONTIERS.TYPE = " & "'D'" & " AND RELATIONTIERS.DEFAUT = 1 AND IDTIERS1 = " & po.IDSite))

                    ' Advances for every selected line, matched or not, so appended lines always
                    ' rank after everything placed before them.
                    IDRangLigneDeDestination += 1
                    If po.Lignes Is Nothing Then
                        ReDim po.Lignes(0)
                    Else
                        ' A new PO line is appended in every case, including an exact match; in
                        ' that case the comments go to the existing line below.
                        ReDim Preserve po.Lignes(po.Lignes.GetUpperBound(0) + 1)
                    End If
                    'po
                    po.Lignes(po.Lignes.GetUpperBound(0)) = New CLignePO
                    'id du pn
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDPN = Me.Lignes(ClientLign).IDPN
                    'id du code condition
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDCond = Me.Lignes(ClientLign).IDCond
                    'id de la devise
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDDevise = Me.Lignes(ClientLign).IDDevise
                    'id de l'entrepot de reception
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDDepotReception = IDDepotRFQ
                    'qté
                    po.Lignes(po.Lignes.GetUpperBound(0)).Qte = Me.Lignes(ClientLign).Qte
                    'prix unitaire
                    po.Lignes(po.Lignes.GetUpperBound(0)).PrixUnitaire = Me.Lignes(ClientLign).PrixUnitaire
                    'id/uom achat
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDUOM = Me.Lignes(ClientLign).IDUOM
                    'idstockUOM
                    po.Lignes(po.Lignes.GetUpperBound(0)).IDStockUOM = Me.Lignes(ClientLign).IDUOM
                    'qté max
                    po.Lignes(po.Lignes.GetUpperBound(0)).MaxQte = Me.Lignes(ClientLign).MaxQte
                    'qté min
                    po.Lignes(po.Lignes.GetUpperBound(0)).MinQte = Me.Lignes(ClientLign).MinQte
                    'id de la sélection
                    po.Lignes(po.Lignes.GetUpperBound(0)).Selection = Me.Lignes(ClientLign).Selection
                    'MOQ
                    po.Lignes(po.Lignes.GetUpperBound(0)).MOQ = Me.Lignes(ClientLign).MOQ
                    'délais
                    po.Lignes(po.Lignes.GetUpperBound(0)).Delais = Me.Lignes(ClientLign).Delais
                    'rang kit parent
                    po.Lignes(po.Lignes.GetUpperBound(0)).RangKitParent = Me.Lignes(ClientLign).RangKitParent
                    'kit est en info complémentaire
                    po.Lignes(po.Lignes.GetUpperBound(0)).Kit = Me.Lignes(ClientLign).Kit
                    'priorite
                    po.Lignes(po.Lignes.GetUpperBound(0)).Priorite = Priorite
                    'rang
                    po.Lignes(po.Lignes.GetUpperBound(0)).Rang = NewRang
                    'rang du parent
                    po.Lignes(po.Lignes.GetUpperBound(0)).RangParent = If(Me.Lignes(ClientLign).RangParent = 0, 0, RangLigneModifie)

                    ' Lines on the same site keep a link to their RFQ line. Lines for another site
                    ' receive the principal's site as destination instead.
                    If po.IDSite = Me.IDSite Then
                        po.Lignes(po.Lignes.GetUpperBound(0)).IDLigneRFQ = Me.Lignes(ClientLign).IDLigne
                    Else
                        'id du site de destination
                        po.Lignes(po.Lignes.GetUpperBound(0)).IDTiersDestination = Me.IDSite
                    End If

                    'add commentaire uniquement si crochet (cf CopyLineComment)
                    If CopyLineComment Then
                        'reste à savoir si il y a des lignes dans rfq
                        If Me.Lignes(ClientLign).Commentaires IsNot Nothing Then
                            ' On an exact match, the RFQ comments are added to the lowest-ranked
                            ' matching PO line, after its existing ones. For example, existing
                            ' comment ranks 1 and 3 give the new comments ranks 4 and 5, while a
                            ' line without comments starts at 1. That line then leaves TabSiteCmd,
                            ' so it is kept.
                            If NoPNTrouve Then
                                If po.Lignes(IDLigneModifie).Commentaires IsNot Nothing Then
                                    RangMaxPN = 0
                                    UBCommentaires = po.Lignes(IDLigneModifie).Commentaires.GetUpperBound(0)
                                    For CommentLoop = 0 To UBCommentaires
                                        If po.Lignes(IDLigneModifie).Commentaires(CommentLoop).Rang > RangMaxPN Then
                                            RangMaxPN = po.Lignes(IDLigneModifie).Commentaires(CommentLoop).Rang
                                        End If
                                    Next CommentLoop
                                    NewRang = RangMaxPN + 1
                                Else
                                    NewRang = 1
                                    UBCommentaires = -1
                                End If
                                ReDim Preserve po.Lignes(IDLigneModifie).Commentaires(UBCommentaires + Me.Lignes(ClientLign).Commentaires.GetUpperBound(0) + 1)
                                LgnComment = 0
                                For CommentLoop = 0 To Me.Lignes(ClientLign).Commentaires.GetUpperBound(0)
                                    po.Lignes(IDLigneModifie).Commentaires(UBCommentaires + 1 + LgnComment).Rang = NewRang + LgnComment
                                    po.Lignes(IDLigneModifie).Commentaires(UBCommentaires + 1 + LgnComment).Valeur = Me.Lignes(ClientLign).Commentaires(CommentLoop).valeur
                                    LgnComment += 1
                                Next CommentLoop
                                If TabSiteCmd.Contains(IDLigneModifie) Then
                                    TabSiteCmd.RemoveAt(TabSiteCmd.IndexOf(IDLigneModifie))
                                End If
                            Else
                                ' Otherwise the comments go onto the new line with their own
                                ' ranks.
                                ReDim po.Lignes(po.Lignes.GetUpperBound(0)).Commentaires(Me.Lignes(ClientLign).Commentaires.GetUpperBound(0))
                                Dim CptCom As Integer
                                For CptCom = 0 To po.Lignes(po.Lignes.GetUpperBound(0)).Commentaires.GetUpperBound(0)
                                    po.Lignes(po.Lignes.GetUpperBound(0)).Commentaires(CptCom).Rang = Me.Lignes(ClientLign).Commentaires(CptCom).Rang
                                    po.Lignes(po.Lignes.GetUpperBound(0)).Commentaires(CptCom).Valeur = Me.Lignes(ClientLign).Commentaires(CptCom).valeur
                                Next CptCom
                            End If
                        End If
                    End If
                Else
                    'Si une des lignes RFQ n'est pas sélectionnée alors on ne passe pas le statut du RFQ à soldé
                    If Lignes(ClientLign).RangParent = 0 Then AllSelected = False
                End If
                ' The search state for one RFQ line is reset before the next one.
                If NoSiteTrouve = True Then
                    NoSiteTrouve = False
                End If
                RangMaxPN = 0
                NoPNTrouve = False
            Next ClientLign

            ' Drops the untouched existing lines, highest index first, so lower indexes stay
            ' valid. For example, with four existing lines where only index 2 changed, indexes 0,
            ' 1 and 3 remain and are removed as 3, 1, 0. po.Lignes then keeps the changed line and
            ' the appended ones.
            For CptSuppr = TabSiteCmd.Count - 1 To 0 Step -1
                For NoDeleteRFQ = TabSiteCmd(CptSuppr) + 1 To po.Lignes.GetUpperBound(0)
                    po.Lignes(NoDeleteRFQ - 1) = po.Lignes(NoDeleteRFQ)
                Next NoDeleteRFQ
                If po.Lignes.GetUpperBound(0) > 0 Then
                    ReDim Preserve po.Lignes(po.Lignes.GetUpperBound(0) - 1)
                Else
                    po.Lignes = Nothing
                End If
            Next CptSuppr
        End If

        'update du statut du RFQ seulement si statut est à effectuer : comment savoir si il y a déjà eu une update
        If StatutMAJ = False Then
            ' Same once-per-object status update as in createPO.
            If AllSelected Then
                dbAccess.executeRequeteAction("UPDATE DEVISFOUR SET IDSTATUT = " & 27 & " WHERE IDDEVISFOUR = " & IDRFQ)
            Else
                dbAccess.executeRequeteAction("UPDATE DEVISFOUR SET IDSTATUT = " & 26 & " WHERE IDDEVISFOUR = " & IDRFQ)
            End If
            StatutMAJ = True
        End If

        Return po
    End Function

    ''' <summary>
    ''' Fonction qui crée une Requisition à partir des infos d'un RFQ
    ''' </summary>
    ''' <param name="IDClient">IDClient concerné</param>
    ''' <param name="IDSiteRequisition">IDSiteRequisition concerné</param>
    ''' <param name="Contact">Contacts concernés</param>
    ''' <returns></returns>
    Private Function createRequisition(ByVal IDClient As Integer, ByVal IDSiteRequisition As Integer, ByRef Contact() As Third.CContact, ByVal CopyComment As Boolean, ByVal CopyLineComment As Boolean, ByVal IDUser As Integer) As CRequisition

        ' Builds a requisition in memory, without saving it, with IDClient as client and
        ' IDSiteRequisition as its site, copying every selected line of Lignes. Each line's
        ' purchase and sale fields take the same RFQ values, and the request's supplier is
        ' recorded as the line's origin. Unlike createPO, it does not touch TabIDLigneRFQ or the
        ' request's status.
        Dim DocType As CDocType
        Dim CmdClient As New CRequisition
        Dim ClientLign, LgnComment, CommentLoopCmdClientLignNull As Integer

        'initialisation du commentaire
        CmdClient.Commentaire = "***   This requisition has been generated automatically from the RFQ " & Numero & "   ***"
        'ajout du commentaire général du onglet Avis si crochet CopyComment
        If CopyComment Then CmdClient.Commentaire &= vbCrLf & Commentaire

        'contact : id lié au document
        CmdClient.Contact = Contact
        ' IDContact is zeroed through the shared array, as in createPO.
        If CmdClient.Contact IsNot Nothing Then
            For CommentLoopCmdClientLignNull = 0 To CmdClient.Contact.GetUpperBound(0)
                CmdClient.Contact(CommentLoopCmdClientLignNull).IDContact = 0
            Next CommentLoopCmdClientLignNull
        End If

        'Coordonnées
        CmdClient.CoordLiv = New Third.CCoordonnees
        CmdClient.CoordFact = New Third.CCoordonnees

        CmdClient.CoordLiv.setAccesBD(dbAccess)
        'Récupère coord défaut
        CmdClient.CoordLiv.getDefautInfo(IDClient, "L"c)

        CmdClient.CoordFact.setAccesBD(dbAccess)
        'Récupère coord défaut
        CmdClient.CoordFact.getDefautInfo(IDClient, "F"c)

        CmdClient.DateCmd = System.DateTime.Now
        CmdClient.IDClient = IDClient
        ' IDDEVISE, IDMODEPAIEMENT, IDDELAISPAIEMENT and IDTVA all come from the client's TIERS
        ' row, and a NULL gives 0.
        CmdClient.IDDevise = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDDEVISE FROM TIERS WHERE IDTIERS = " & IDClient), 0))
        CmdClient.IDSite = IDSiteRequisition
        CmdClient.IDModePaiement = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDMODEPAIEMENT FROM TIERS WHERE IDTIERS = " & IDClient), 0))
        CmdClient.IDDelaisPaiement = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDDELAISPAIEMENT FROM TIERS WHERE IDTIERS = " & IDClient), 0))
        CmdClient.IDTVA = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT IDTVA FROM TIERS WHERE IDTIERS = " & IDClient), 0))
        CmdClient.IDCriticite = Me.IDCriticite
        CmdClient.InfosStatut.IDStatut = Constantes.Statut.Requisition.EnCours
        'operateur
        CmdClient.Operateur = CStr(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT UTILISATEUR.PRENOM + "" "" + UTILISATEUR.NOM FROM UTILISATEUR " & _
        "WHERE IDUTILISATEUR = " & IDUser), 0))
        'ajout format BD
        CmdClient.IDFormat = CInt(Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT FORMAT.IDFORMAT FROM FORMAT " & _
        "LEFT JOIN SOUSTYPEDOC ON FORMAT.IDSOUSTYPEDOC = SOUSTYPEDOC.IDSOUSTYPEDOC " & _
        "LEFT JOIN TYPEDOC ON FORMAT.IDTYPEDOC = TYPEDOC.IDTYPEDOC WHERE DEFAUT = 1 AND IDSITE = " & CmdClient.IDSite & " AND (SOUSTYPEDOC.LIBELLE = 'BD_Requisition' OR (FORMAT.IDSOUSTYPEDOC = -1 AND TYPEDOC.LIBELLE = 'BD_Order')" & ")"), 0))
        'maj numero document
        DocType = New CDocType
        DocType.setDBAccess(Me.dbAccess)
        ' The site's default BD_Requisition format, or BD_Order with subtype -1, supplies the next
        ' document number.
        CmdClient.Numero = DocType.getNextDocNumber(CmdClient.IDFormat, False)

        'boucle pour chaque ligne sélectionnée du RFQ
        'ajout des infos à la requisition
        If Me.Lignes IsNot Nothing Then
            LgnComment = 0
            For ClientLign = 0 To Me.Lignes.GetUpperBound(0)
                If Me.Lignes(ClientLign).Selection = True Then
                    ' LgnComment counts the selected lines and becomes each requisition line's
                    ' rank, 1, 2, 3, with no gaps.
                    LgnComment += 1
                    If CmdClient.Lignes Is Nothing Then
                        ReDim CmdClient.Lignes(0)
                    Else
                        ReDim Preserve CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0) + 1)
                    End If
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)) = New CLigneRequisition
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).IDPN = Me.Lignes(ClientLign).IDPN
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).IDCond = Me.Lignes(ClientLign).IDCond
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).IDUOMAchat = Me.Lignes(ClientLign).IDUOM
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).IDUOMVente = Me.Lignes(ClientLign).IDUOM
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).IDDeviseAchat = Me.Lignes(ClientLign).IDDevise
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).IDDeviseVente = Me.Lignes(ClientLign).IDDevise
                    ' IDTiersOrigine records the request's supplier on every line.
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).IDTiersOrigine = IDFournisseur
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).Selection = Me.Lignes(ClientLign).Selection
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).Qte = Me.Lignes(ClientLign).Qte
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).PrixUnitaireAchat = Me.Lignes(ClientLign).PrixUnitaire
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).PrixUnitaireVente = Me.Lignes(ClientLign).PrixUnitaire
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).MaxQte = Me.Lignes(ClientLign).MaxQte
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).MinQte = Me.Lignes(ClientLign).MinQte
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).MOQAchat = Me.Lignes(ClientLign).MOQ
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).MOQVente = Me.Lignes(ClientLign).MOQ
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).DelaisAchat = Me.Lignes(ClientLign).Delais
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).DelaisVente = Me.Lignes(ClientLign).Delais
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).RangKitParent = Me.Lignes(ClientLign).RangKitParent
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).Kit = Me.Lignes(ClientLign).Kit
                    CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).Rang = LgnComment
                    'add des commentaires de ligne uniquement si crochet
                    If CopyLineComment Then
                        If Me.Lignes(ClientLign).Commentaires IsNot Nothing Then
                            ReDim CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).Commentaires(Me.Lignes(ClientLign).Commentaires.GetUpperBound(0))
                            For CommentLoopCmdClientLignNull = 0 To CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).Commentaires.GetUpperBound(0)
                                CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).Commentaires(CommentLoopCmdClientLignNull).Rang = Me.Lignes(ClientLign).Commentaires(CommentLoopCmdClientLignNull).Rang
                                CmdClient.Lignes(CmdClient.Lignes.GetUpperBound(0)).Commentaires(CommentLoopCmdClientLignNull).Valeur = Me.Lignes(ClientLign).Commentaires(CommentLoopCmdClientLignNull).valeur
                            Next CommentLoopCmdClientLignNull
                        End If
                    End If

                End If
            Next ClientLign
        End If

        Return CmdClient

    End Function

    ''' <summary>
    ''' Fonction chargeant les lignes du RFQ
    ''' </summary>
    ''' <param name="IDDevisFourPrincipal">ID's concernés</param>
    ''' <returns>Tableau de Lignes de RFQ</returns>
    Private Function getInfosLigne(ByVal IDDevisFourPrincipal As Integer) As CLigneRFQ()

        ' Loads this supplier's lines of the principal as CLigneRFQ objects, then has each line
        ' fetch its comments, characteristics, costs and certifications. With no rows the array is
        ' never allocated, so Nothing is returned; createPO, completePO and createRequisition
        ' treat that as no lines.
        Dim TabLigneRFQ() As CLigneRFQ
        Dim dst As System.Data.DataSet
        Dim lgn As New CLigneRFQ ' lignes devis principal

        'database
        lgn.setAccesBD(Me.dbAccess)

        ' getListe filters the principal's lines by the supplier held in IDFournisseur, so
        ' getGeneralInfos has to run first.
        dst = lgn.getListe(IDDevisFourPrincipal, Me.IDFournisseur)

        If dst.Tables(0).Rows.Count > 0 Then
            ReDim TabLigneRFQ(dst.Tables(0).Rows.Count - 1)
            Dim i As Integer
            For i = 0 To dst.Tables(0).Rows.Count - 1
                TabLigneRFQ(i) = New CLigneRFQ
                TabLigneRFQ(i).IDLigne = CInt(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("IDLGNDEVISFOUR"), 0))
                TabLigneRFQ(i).IDPN = CInt(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("IDREF"), 0))
                TabLigneRFQ(i).IDCond = CInt(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("IDCOND"), 0))
                TabLigneRFQ(i).IDDevise = CInt(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("IDDEVISE"), 0))
                TabLigneRFQ(i).Qte = CDec(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("QTE"), 0))
                TabLigneRFQ(i).PrixUnitaire = CDec(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("PRIXUNIT"), 0))
                TabLigneRFQ(i).IDUOM = CInt(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("IDUOM"), 0))
                ' IDREFPARENT is compared with RANG elsewhere in this class, and it is loaded as
                ' RangParent; 0 marks a root line.
                TabLigneRFQ(i).RangParent = CInt(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("IDREFPARENT"), 0))
                TabLigneRFQ(i).MinQte = CDec(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("BORNEMIN"), 0))
                TabLigneRFQ(i).MaxQte = CDec(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("BORNEMAX"), 0))
                TabLigneRFQ(i).Selection = CBool(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("SELECTION"), False))
                TabLigneRFQ(i).MOQ = CDec(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("MOQ"), 0))
                TabLigneRFQ(i).Delais = CInt(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("DELAIS"), 0))
                ' IDKITPARENT is loaded into RangKitParent and later copied to PO and requisition
                ' lines.
                TabLigneRFQ(i).RangKitParent = CInt(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("IDKITPARENT"), 0))
                TabLigneRFQ(i).Kit = CBool(Converter.ConvertDBNull(dst.Tables(0).Rows(i).Item("KIT"), False))
                ' Each line needs the connection before its own loaders run.
                TabLigneRFQ(i).setAccesBD(Me.dbAccess)
                'COMMENTAIRES
                TabLigneRFQ(i).getCommentaires()
                'CARACTERISTIQUES
                TabLigneRFQ(i).getCaracteristiques(True)
                'FRAIS
                TabLigneRFQ(i).getFrais()
                'CERTIFICATIONS
                TabLigneRFQ(i).getCertifications()
            Next i
        End If

        dst = Nothing

        Return TabLigneRFQ
    End Function

    ''' <summary>
    ''' Renvoie les infos utiles pour l'impression
    ''' </summary>
    ''' <param name="IDRFQ">Tableau d'ID's concerné</param>
    ''' <param name="REVISION">Révision concernée</param>
    ''' <returns>DataSet</returns>
    Public Function getPrintInfos(ByVal IDRFQ() As Integer, ByVal REVISION As Integer, ByVal LignesPN() As CDevisClient.InfoslignePN) As System.Data.DataSet

        ' Builds the DataSet printed for one or more requests: one row per selected supplier line,
        ' their comments, supplier terms, a merged characteristics table and the site's print
        ' data. LignesPN holds per-line print options and is read at the same index as the main
        ' table's rows, so it has to follow that order. When LignesPN is Nothing, the
        ' characteristics table ends up empty.
        Dim nom As String
        Dim Tool As New CTools
        Dim RecupTauxes As New RSRate
        Dim ds As New DataSet("DataSetRFQ")
        Dim dtComm, dtCarac, dtCert, dtTypeInterch, _
        dtOtherData, dtEffect, dtKitRef, dtInfosfourn, dtFacturation As DataTable
        Dim dtligneCarac As DataRow
        Dim jeton As StringBuilder
        Dim Ligne As DataRow
        Dim ArrayAddrFour() As String
        'database
        Tool.setAccesBD(dbAccess)
        'Crée le tableau
        jeton = New StringBuilder
        ' jeton is the IN list of request IDs: 7 and 9 give "(7,9)", and a single ID gives "(7)".
        jeton.Append("(")
        Dim i As Integer
        For i = 0 To IDRFQ.GetUpperBound(0) - 1
            jeton.Append(IDRFQ(i)).Append(",")
        Next
        jeton.Append(IDRFQ(IDRFQ.GetUpperBound(0))).Append(")")

        'caracteristiques non tableau
        Dim RequeteCaracteristique As New StringBuilder
        RequeteCaracteristique.Append("SELECT CARACTLGNDEVISFOUR.IDLGNDEVISFOUR, CARACT.LIBELLE, CARACTLGNDEVISFOUR.VALEUR ")
        RequeteCaracteristique.Append("FROM DEVISFOUR ")
        RequeteCaracteristique.Append("LEFT OUTER JOIN CARACT ")
        RequeteCaracteristique.Append("RIGHT OUTER JOIN LGNDEVISFOUR ")
        RequeteCaracteristique.Append("LEFT OUTER JOIN CARACTLGNDEVISFOUR ON LGNDEVISFOUR.IDLGNDEVISFOUR = CARACTLGNDEVISFOUR.IDLGNDEVISFOUR ON CARACT.IDCARACT = CARACTLGNDEVISFOUR.IDCARACT ON DEVISFOUR.IDDEVISFOURPRINCIPAL = LGNDEVISFOUR.IDDEVISFOUR ")
        ' Free-text characteristics (LISTE = 0) with a non-empty value, for every line of the
        ' requests' principals.
        RequeteCaracteristique.Append("WHERE (CARACT.LISTE = 0) AND (DEVISFOUR.IDDEVISFOUR IN " & jeton.ToString & ") AND (CARACTLGNDEVISFOUR.VALEUR <> '') ")
        RequeteCaracteristique.Append("ORDER BY CARACT.LIBELLE")
        ' Tables are copied so they can be added to the new DataSet, because a DataTable can
        ' belong to only one DataSet at a time.
        dtCarac = dbAccess.executeRequeteSelect(RequeteCaracteristique.ToString).Tables(0).Copy
        ' A row is removed when no option asks for characteristics of its line; all rows are
        ' removed when LignesPN is Nothing. Delete only marks rows, so the For Each keeps running.
        ' AcceptChanges then removes them and keeps the columns for the rows added later.
        For Each Ligne In dtCarac.Rows
            If LignesPN Is Nothing Then
                Ligne.Delete()
            Else
                If CritereImpression(Ligne, LignesPN) = False Then
                    Ligne.Delete()
                End If
            End If
        Next
        dtCarac.AcceptChanges()

        'Infos fournisseur
        RequeteCaracteristique.Remove(0, Len(RequeteCaracteristique.ToString))
        ' Supplier terms from TIERS and INFOSFOUR (payment delay label, currency label, MLV, MOV)
        ' for each request, returned as INFOSFOURNISSEUR.
        RequeteCaracteristique.Append("SELECT DELAISPAIEMENT.LIBELLE AS LIBDELAISPAIEMENT, DEVISE.LIBELLE AS LIBDEVISE, ")
        RequeteCaracteristique.Append("INFOSFOUR.MLV AS MLV, INFOSFOUR.MOV AS MOV ")
        RequeteCaracteristique.Append("FROM DEVISFOUR ")
        RequeteCaracteristique.Append("LEFT OUTER JOIN TIERS ON DEVISFOUR.IDFOUR = TIERS.IDTIERS ")
        RequeteCaracteristique.Append("LEFT OUTER JOIN INFOSFOUR ON INFOSFOUR.IDTIERS = TIERS.IDTIERS ")
        RequeteCaracteristique.Append("LEFT OUTER JOIN DELAISPAIEMENT ON DELAISPAIEMENT.IDDELAISPAIEMENT = TIERS.IDDELAISPAIEMENT ")
        RequeteCaracteristique.Append("LEFT OUTER JOIN DEVISE ON DEVISE.IDDEVISE = TIERS.IDDEVISE ")
        RequeteCaracteristique.Append("WHERE DEVISFOUR.IDDEVISFOUR IN " & jeton.ToString & " ")
        dtInfosfourn = dbAccess.executeRequeteSelect(RequeteCaracteristique.ToString).Tables(0).Copy
        RequeteCaracteristique.Remove(0, Len(RequeteCaracteristique.ToString))

        Dim dtDistinct As DataTable

        'table
        RequeteCaracteristique.Append("SELECT ")
        RequeteCaracteristique.Append("DEVISFOUR.IDDEVISFOUR, DEVISFOUR.OPERATEUR, DEVISFOUR.MAILOPERATEUR, DEVISFOUR.REFFOUR, ")
        RequeteCaracteristique.Append("DEVISFOUR.DATEDEVIS, DEVISFOUR.NUMDOC, DEVISFOUR.DEADLINE, ")
        RequeteCaracteristique.Append("TIERS.CODE, TIERS.NOM, ")
        RequeteCaracteristique.Append("COND.LIBELLE AS COND, COND.IDCOND, ")
        RequeteCaracteristique.Append("DESCRIPTION.LIBELLE AS DESCRIPTION, ")
        ' On SQL Server, an integer compared with '' is compared with 0, so ALT is 0 for root
        ' lines and 1 for alternates.
        RequeteCaracteristique.Append("CASE LGNDEVISFOUR.IDREFPARENT WHEN '' THEN 0 ELSE 1 END AS ALT, LGNDEVISFOUR.IDLGNDEVISFOUR, LGNDEVISFOUR.QTE, ")
        RequeteCaracteristique.Append("REF.PN, ")
        RequeteCaracteristique.Append("CONTACTDEVISFOUR.PRENOM + ' ' + CONTACTDEVISFOUR.NOM AS ATTENTION, DEPARTEMENT.LIBELLE AS DEPARTEMENT, CONTACTDEVISFOUR.FAX, CONTACTDEVISFOUR.TEL, ")
        'ajout infos site
        '1 : outlet_logo , adresse site, tel, fax, mail
        RequeteCaracteristique.Append("' ' AS COPY, ' ' AS NOMSITE, '' AS ADRESSE1, '' AS ADRESSE2, '' AS ADRESSE3, '' AS VILLE, ' ' AS ADRESSESITE, ' ' AS TELSITE, ' ' AS FAXSITE, ' ' AS MAILSITE, ' ' AS WEBSITE, ' ' AS ADRESSEFOURNISSEUR, CAST(0 AS int) AS PREMIER, ")
        ' The constant blank columns are placeholders that the loop below fills row by row;
        ' PREMIER marks the first row of each request.
        RequeteCaracteristique.Append("CONTACTDEVISFOUR.PRENOM AS PRENOMDEVISFOUR,")
        'ajout révision
        RequeteCaracteristique.Append("'' AS REVISION, CRITICITE.LIBELLEIMP AS CRITICITE, ")
        RequeteCaracteristique.Append("REF.IDREF, ")
        RequeteCaracteristique.Append("REF.DANGEREUX, ")
        RequeteCaracteristique.Append("UOM.LIBELLE AS LIBELLEUOM, ")
        RequeteCaracteristique.Append("DEVISFOURPRINCIPAL.IDSITE, ")
        ' A site name of 'Main Outlet' or 'Site principal' is replaced by the supplier's name.
        RequeteCaracteristique.Append("CASE WHEN INFOSDEVISFOUR.NOMSITE = 'Main Outlet' OR INFOSDEVISFOUR.NOMSITE = 'Site principal' THEN TIERS.NOM ELSE INFOSDEVISFOUR.NOMSITE END AS FNOMSITE, ")
        RequeteCaracteristique.Append("INFOSDEVISFOUR.ADRESSE1 AS FADRESSE1, INFOSDEVISFOUR.ADRESSE2 AS FADRESSE2, INFOSDEVISFOUR.ADRESSE3 AS FADRESSE3, INFOSDEVISFOUR.ZC AS FZC, INFOSDEVISFOUR.VILLE AS FVILLE, INFOSDEVISFOUR.ETAT AS FETAT, PAYS.LIBELLE AS FPAYS, INFOSDEVISFOUR.TEL AS FTEL, INFOSDEVISFOUR.FAX AS FFAX, INFOSDEVISFOUR.MAIL AS FMAIL ")

        RequeteCaracteristique.Append("FROM DEVISFOUR INNER JOIN DEVISFOURPRINCIPAL ON DEVISFOUR.IDDEVISFOURPRINCIPAL = DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL ")
        ' Only selected lines of this request's supplier are joined. A request without such lines
        ' still yields one row, with NULL line columns.
        RequeteCaracteristique.Append("LEFT OUTER JOIN LGNDEVISFOUR ON DEVISFOURPRINCIPAL.IDDEVISFOURPRINCIPAL = LGNDEVISFOUR.IDDEVISFOUR AND LGNDEVISFOUR.SELECTION = 1 AND LGNDEVISFOUR.IDFOUR = DEVISFOUR.IDFOUR ")
        RequeteCaracteristique.Append("LEFT OUTER JOIN TIERS ON DEVISFOUR.IDFOUR = TIERS.IDTIERS ")
        RequeteCaracteristique.Append("LEFT OUTER JOIN COND ON LGNDEVISFOUR.IDCOND = COND.IDCOND ")
        RequeteCaracteristique.Append("LEFT OUTER JOIN REF ON LGNDEVISFOUR.IDREF = REF.IDREF ")
        RequeteCaracteristique.Append("LEFT OUTER JOIN DESCRIPTION ON REF.IDDESCRIPTION = DESCRIPTION.IDDESCRIPTION ")
        RequeteCaracteristique.Append("LEFT OUTER JOIN CONTACTDEVISFOUR ON DEVISFOUR.IDDEVISFOUR = CONTACTDEVISFOUR.IDDEVISFOUR AND CONTACTDEVISFOUR.DEFAUT = 1 ")
        RequeteCaracteristique.Append("LEFT OUTER JOIN CRITICITE ON DEVISFOUR.IDCRITICITE = CRITICITE.IDCRITICITE ")
        RequeteCaracteristique.Append("LEFT OUTER JOIN UOM ON LGNDEVISFOUR.IDUOM = UOM.IDUOM ")
        RequeteCaracteristique.Append("LEFT OUTER JOIN DEPARTEMENT ON CONTACTDEVISFOUR.IDDEPARTEMENT = DEPARTEMENT.IDDEPARTEMENT ")
        RequeteCaracteristique.Append("LEFT OUTER JOIN INFOSDEVISFOUR ON DEVISFOUR.IDDEVISFOUR = INFOSDEVISFOUR.IDDEVISFOUR ")
        RequeteCaracteristique.Append("LEFT OUTER JOIN PAYS ON INFOSDEVISFOUR.IDPAYS = PAYS.IDPAYS ")

        RequeteCaracteristique.Append("WHERE DEVISFOUR.IDDEVISFOUR IN " & jeton.ToString & " ")
        'trier par numdoc puis rang
        RequeteCaracteristique.Append("ORDER BY DEVISFOUR.NUMDOC, LGNDEVISFOUR.RANG ASC")

        dtDistinct = dbAccess.executeRequeteSelect(RequeteCaracteristique.ToString).Tables(0)
        dtDistinct = dtDistinct.Copy()

        ' Nothing is added to the DataSet when no request matched, so the caller gets an empty
        ' DataSet named DataSetRFQ.
        If dtDistinct.Rows.Count > 0 Then
            Dim IDRFQtemp As Integer = 0
            Dim IDsitetemp As Integer = 0
            Dim IDrefCharact As Integer
            Dim RevisionVersion As Integer

            'fournisseur
            Dim AddrTempoSite As New StringBuilder
            Dim Copy As New StringBuilder
            For i = 0 To dtDistinct.Rows.Count - 1

                ' On the first row of each request, its non-default contacts are joined with vbCr
                ' into COPY, the latest sent version is read when REVISION is -1, and PREMIER is
                ' set to 1. Later rows of the same request get PREMIER 0 and reuse COPY and
                ' RevisionVersion.
                If IDRFQtemp <> dtDistinct.Rows(i).Item("IDDEVISFOUR") Then
                    IDRFQtemp = CInt(dtDistinct.Rows(i).Item("IDDEVISFOUR"))
                    Dim dtempCopy As DataTable = dbAccess.executeRequeteSelect("SELECT CONTACTDEVISFOUR.PRENOM + "" "" + CONTACTDEVISFOUR.NOM AS COPY " & _
                    "FROM CONTACTDEVISFOUR WHERE CONTACTDEVISFOUR.DEFAUT = 0 AND " & _
                    "CONTACTDEVISFOUR.IDDEVISFOUR = " & IDRFQtemp).Tables(0)
                    Copy.Remove(0, Len(Copy.ToString))

                    If dtempCopy.Rows.Count > 0 Then
                        For j As Integer = 0 To dtempCopy.Rows.Count - 1
                            If j <> 0 Then
                                Copy.Append(vbCr)
                            End If
                            Copy.Append(dtempCopy.Rows(j).Item("COPY"))
                        Next j
                    End If
                    If REVISION = -1 Then
                        'recup
                        RequeteCaracteristique.Remove(0, Len(RequeteCaracteristique.ToString))
                        ' Highest NUMVERSION recorded for this request in INFOSENVOIDEVISFOUR.
                        RequeteCaracteristique.Append("SELECT MAX(dbo.INFOSENVOIDEVISFOUR.NUMVERSION) AS VERSION FROM DEVISFOUR INNER JOIN INFOSENVOIDEVISFOUR ON DEVISFOUR.IDDEVISFOUR = dbo.INFOSENVOIDEVISFOUR.IDDEVISFOUR GROUP BY DEVISFOUR.IDDEVISFOUR HAVING (DEVISFOUR.IDDEVISFOUR = " & IDRFQtemp & ")")
                        RevisionVersion = CInt(dbAccess.executeRequeteSelectUnique(RequeteCaracteristique.ToString))
                    End If

                    dtDistinct.Rows(i).Item("PREMIER") = 1
                Else
                    dtDistinct.Rows(i).Item("PREMIER") = 0
                End If

                dtDistinct.Rows(i).Item("COPY") = Copy.ToString

                ' REVISION -1 prints the latest sent version; any other value is printed as given.
                If REVISION = -1 Then
                    dtDistinct.Rows(i).Item("REVISION") = RevisionVersion
                Else
                    dtDistinct.Rows(i).Item("REVISION") = REVISION
                End If


                RequeteCaracteristique.Remove(0, Len(RequeteCaracteristique.ToString))
                'ajout certif
                If LignesPN IsNot Nothing Then
                    ' When the line's option asks for them, the line's certifications become one
                    ' characteristic row, with their labels joined by ", ".
                    If LignesPN(i).ImpressionCertification Then
                        RequeteCaracteristique.Append("SELECT CERTIFICATION.LIBELLE, CERTIF_LGNDEVISFOUR.IDDOCPARENT as IDLGNDEVISFOUR ")
                        RequeteCaracteristique.Append("FROM CERTIF_LGNDEVISFOUR ")
                        RequeteCaracteristique.Append("LEFT OUTER JOIN CERTIFICATION ON CERTIF_LGNDEVISFOUR.IDCERTIF = CERTIFICATION.IDCERTIFICATION ")
                        RequeteCaracteristique.Append("WHERE CERTIF_LGNDEVISFOUR.iddocparent = " & dtDistinct.Rows(i).Item("IDLGNDEVISFOUR"))
                        dtCert = dbAccess.executeRequeteSelect(RequeteCaracteristique.ToString).Tables(0)
                        dtCert = dtCert.Copy
                        'Si contient des certifications
                        'intégrée à la table caractéristiques
                        If dtCert.Rows.Count > 0 Then
                            Dim StrCert As New StringBuilder
                            For k As Integer = 0 To dtCert.Rows.Count - 1
                                If k <> 0 Then StrCert.Append(", ")
                                StrCert.Append(dtCert.Rows(k).Item("LIBELLE"))
                            Next k
                            dtligneCarac = dtCarac.NewRow
                            dtligneCarac.Item("IDLGNDEVISFOUR") = dtDistinct.Rows(i).Item("IDLGNDEVISFOUR")
                            dtligneCarac.Item("LIBELLE") = "Certification : "
                            dtligneCarac.Item("VALEUR") = StrCert.ToString
                            dtCarac.Rows.Add(dtligneCarac)
                        End If
                    End If
                End If
                'ajout infos site client 
                If IDsitetemp <> dtDistinct.Rows(i).Item("IDSITE") Then
                    ReDim ArrayAddrFour(7)
                    IDsitetemp = CInt(dtDistinct.Rows(i).Item("IDSITE"))

                    'récup infos coord du site de cmd
                    RequeteCaracteristique.Remove(0, Len(RequeteCaracteristique.ToString))
                    RequeteCaracteristique.Append("SELECT TIERS.NOM, COORD.ADRESSE1, COORD.ADRESSE2, COORD.ADRESSE3, COORD.ZC, COORD.ETAT, COORD.VILLE, PAYS.LIBELLE, COORD.TEL, COORD.FAX, COORD.MAIL, INFOSSITE.SITEWEB ")
                    RequeteCaracteristique.Append("FROM COORD ")
                    RequeteCaracteristique.Append("RIGHT OUTER JOIN INFOSSITE ")
                    RequeteCaracteristique.Append("LEFT OUTER JOIN TIERS ON INFOSSITE.IDTIERS = TIERS.IDTIERS ON COORD.IDTIERS = TIERS.IDTIERS ")
                    RequeteCaracteristique.Append("LEFT OUTER JOIN PAYS ON COORD.IDPAYS = PAYS.IDPAYS ")
                    ' The block is filled only when exactly one COORD row of type 1 comes back for
                    ' the site.
                    RequeteCaracteristique.Append("WHERE (COORD.IDTYPE = 1) AND (INFOSSITE.IDTIERS = " & dtDistinct.Rows(i).Item("IDSITE") & ")")
                    dtFacturation = dbAccess.executeRequeteSelect(RequeteCaracteristique.ToString).Tables(0)
                    dtFacturation = dtFacturation.Copy
                    If dtFacturation.Rows.Count = 1 Then
                        AddrTempoSite.Remove(0, Len(AddrTempoSite.ToString))
                        ' Each non-empty part becomes one line of the block, ending in vbCr, and
                        ' also its own slot of ArrayAddrFour: 0 to 2 for address lines, 3 for the
                        ' town line, 4 phone, 5 fax, 6 e-mail and 7 web site.
                        If Converter.ConvertDBNull(dtFacturation.Rows(0).Item("ADRESSE1"), "") <> "" Then
                            AddrTempoSite.Append(dtFacturation.Rows(0).Item("ADRESSE1"))
                            AddrTempoSite.Append(vbCr)
                            ArrayAddrFour(0) = CStr(dtFacturation.Rows(0).Item("ADRESSE1"))
                        End If
                        If Converter.ConvertDBNull(dtFacturation.Rows(0).Item("ADRESSE2"), "") <> "" Then
                            AddrTempoSite.Append(dtFacturation.Rows(0).Item("ADRESSE2"))
                            AddrTempoSite.Append(vbCr)
                            ArrayAddrFour(1) = CStr(dtFacturation.Rows(0).Item("ADRESSE2"))
                        End If
                        If Converter.ConvertDBNull(dtFacturation.Rows(0).Item("ADRESSE3"), "") <> "" Then
                            AddrTempoSite.Append(dtFacturation.Rows(0).Item("ADRESSE3"))
                            AddrTempoSite.Append(vbCr)
                            ArrayAddrFour(2) = CStr(dtFacturation.Rows(0).Item("ADRESSE3"))
                        End If
                        ' The town line joins ZC, VILLE, ETAT and the country with spaces, and
                        ' Trim only removes spaces at the ends. For example, "1000", "Town", an
                        ' empty ETAT and "Land" give "1000 Town  Land", with two spaces in the
                        ' middle.
                        AddrTempoSite.Append(Trim(CStr(Converter.ConvertDBNull(dtFacturation.Rows(0).Item("ZC"), "") & " " & Converter.ConvertDBNull(dtFacturation.Rows(0).Item("VILLE"), "") & " " & Converter.ConvertDBNull(dtFacturation.Rows(0).Item("ETAT"), "") & " " & Converter.ConvertDBNull(dtFacturation.Rows(0).Item("LIBELLE"), ""))))
                        AddrTempoSite.Append(vbCr)
                        ArrayAddrFour(3) = Trim(CStr(Converter.ConvertDBNull(dtFacturation.Rows(0).Item("ZC"), "") & " " & Converter.ConvertDBNull(dtFacturation.Rows(0).Item("VILLE"), "") & " " & Converter.ConvertDBNull(dtFacturation.Rows(0).Item("ETAT"), "") & " " & Converter.ConvertDBNull(dtFacturation.Rows(0).Item("LIBELLE"), "")))
                        If Converter.ConvertDBNull(dtFacturation.Rows(0).Item("TEL"), "") <> "" Then
                            AddrTempoSite.Append("Tel : " & dtFacturation.Rows(0).Item("TEL"))
                            AddrTempoSite.Append(vbCr)
                            ArrayAddrFour(4) = "Tel : " & dtFacturation.Rows(0).Item("TEL")
                        End If
                        If Converter.ConvertDBNull(dtFacturation.Rows(0).Item("FAX"), "") <> "" Then
                            AddrTempoSite.Append("Fax : " & dtFacturation.Rows(0).Item("FAX"))
                            AddrTempoSite.Append(vbCr)
                            ArrayAddrFour(5) = "Fax : " & dtFacturation.Rows(0).Item("FAX")
                        End If
                        If Converter.ConvertDBNull(dtFacturation.Rows(0).Item("MAIL"), "") <> "" Then
                            AddrTempoSite.Append("E-mail : " & dtFacturation.Rows(0).Item("MAIL"))
                            AddrTempoSite.Append(vbCr)
                            ArrayAddrFour(6) = "E-mail : " & dtFacturation.Rows(0).Item("MAIL")
                        End If
                        If Converter.ConvertDBNull(dtFacturation.Rows(0).Item("SITEWEB"), "") <> "" Then
                            AddrTempoSite.Append("Web site : " & dtFacturation.Rows(0).Item("SITEWEB"))
                            AddrTempoSite.Append(vbCr)
                            ArrayAddrFour(7) = "Web site : " & dtFacturation.Rows(0).Item("SITEWEB")
                        End If
                    End If
                End If
                ' Copies the block into the row's placeholder columns. When the site query did not
                ' return exactly one row, those columns keep their blanks.
                If dtFacturation.Rows.Count = 1 Then
                    dtDistinct.Rows(i).Item("NOMSITE") = dtFacturation.Rows(0).Item("NOM")
                    dtDistinct.Rows(i).Item("ADRESSESITE") = AddrTempoSite.ToString
                    dtDistinct.Rows(i).Item("ADRESSE1") = ArrayAddrFour(0)
                    dtDistinct.Rows(i).Item("ADRESSE2") = ArrayAddrFour(1)
                    dtDistinct.Rows(i).Item("ADRESSE3") = ArrayAddrFour(2)
                    dtDistinct.Rows(i).Item("VILLE") = ArrayAddrFour(3)
                    dtDistinct.Rows(i).Item("TELSITE") = ArrayAddrFour(4)
                    dtDistinct.Rows(i).Item("FAXSITE") = ArrayAddrFour(5)
                    dtDistinct.Rows(i).Item("MAILSITE") = ArrayAddrFour(6)
                    dtDistinct.Rows(i).Item("WEBSITE") = ArrayAddrFour(7)

                End If

                'type interchange : tableau
                'On est obligé de separer les requetes car rempli que si la dtDistinct.rows(i).item("ALT")=1
                If LignesPN IsNot Nothing Then
                    ' For an alternate whose option asks for it, the interchange type is looked up
                    ' between IDrefCharact and the line's part. IDrefCharact is set by every row
                    ' that takes the other branch, so it holds the part of the most recent such
                    ' row, normally the root line ranked just before.
                    If dtDistinct.Rows(i).Item("ALT") And LignesPN(i).ImpressionTypeAlternate Then
                        RequeteCaracteristique.Remove(0, Len(RequeteCaracteristique.ToString))
                        RequeteCaracteristique.Append("Select RELATIONTYPEINTERCHANGE.LIBELLE ")
                        RequeteCaracteristique.Append("FROM INTERCHANGE ")
                        RequeteCaracteristique.Append("LEFT OUTER JOIN RELATIONTYPEINTERCHANGE ON INTERCHANGE.IDRELATION = RELATIONTYPEINTERCHANGE.IDRELATION ")
                        RequeteCaracteristique.Append("WHERE (INTERCHANGE.IDREF1 = " & IDrefCharact & ") AND (INTERCHANGE.IDREF2 = " & dtDistinct.Rows(i).Item("IDREF") & ")")
                        ' A missing relation gives Nothing and adds no row.
                        nom = CStr(dbAccess.executeRequeteSelectUnique(RequeteCaracteristique.ToString))
                        If Not nom = Nothing Then
                            dtligneCarac = dtCarac.NewRow
                            dtligneCarac.Item("IDLGNDEVISFOUR") = dtDistinct.Rows(i).Item("IDLGNDEVISFOUR")
                            dtligneCarac.Item("LIBELLE") = "Type of alternate : "
                            dtligneCarac.Item("VALEUR") = nom
                            dtCarac.Rows.Add(dtligneCarac)
                        End If
                    Else
                        IDrefCharact = CInt(dtDistinct.Rows(i).Item("IDREF"))
                    End If
                Else
                    ' Without LignesPN, IDREF is still tracked, with NULL read as 0.
                    IDrefCharact = CInt(Converter.ConvertDBNull(dtDistinct.Rows(i).Item("IDREF"), 0))
                End If
                'FIN
                'UN
                'tablo
                If LignesPN IsNot Nothing Then
                    ' When the line's option asks for it, a dangerous part adds a "Hazardous
                    ' Material" row with an empty value.
                    If Converter.ConvertDBNull(dtDistinct.Rows(i).Item("DANGEREUX"), False) And LignesPN(i).ImpressionHazMaterial Then
                        dtligneCarac = dtCarac.NewRow
                        dtligneCarac.Item("IDLGNDEVISFOUR") = dtDistinct.Rows(i).Item("IDLGNDEVISFOUR")
                        dtligneCarac.Item("LIBELLE") = "Hazardous Material"
                        dtligneCarac.Item("VALEUR") = ""
                        dtCarac.Rows.Add(dtligneCarac)
                    End If
                End If
                'DEUX
                'Autres infos pas nécessairement complétés sur la BD (documentation, milspec, titretarif, natospec, importlicense, seulementsi oui)
                RequeteCaracteristique.Remove(0, Len(RequeteCaracteristique.ToString))
                'tableau
                If LignesPN IsNot Nothing Then
                    ' Every non-NULL column of the part's other data becomes a row labelled with
                    ' the column alias followed by " :".
                    If LignesPN(i).ImpressionOtherData Then
                        RequeteCaracteristique.Append("SELECT DOCUMENTATION.LIBELLE + ' / ' + REF.NUMDOCUMENTATION AS [Documentation / N°] , MILSPEC.LIBELLE AS [Military spec], TITRETARIF.LIBELLE AS [Custom tarif heading], OTANSPEC.LIBELLE AS [NATO spec], LICENCEIMPORT.LIBELLE AS [Import license] ")
                        RequeteCaracteristique.Append("FROM REF ")
                        RequeteCaracteristique.Append("LEFT OUTER JOIN DOCUMENTATION ON REF.IDDOCUMENTATION = DOCUMENTATION.IDDOCUMENTATION ")
                        RequeteCaracteristique.Append("LEFT OUTER JOIN MILSPEC ON REF.IDMILSPEC = MILSPEC.IDMILSPEC ")
                        RequeteCaracteristique.Append("LEFT OUTER JOIN TITRETARIF ON REF.IDTITRETARIF = TITRETARIF.IDTITRETARIF ")
                        RequeteCaracteristique.Append("LEFT OUTER JOIN OTANSPEC ON REF.IDOTANSPEC = OTANSPEC.IDOTANSPEC ")
                        RequeteCaracteristique.Append("LEFT OUTER JOIN LICENCEIMPORT ON REF.IDLICENCEIMPORT = LICENCEIMPORT.IDLICENCEIMPORT ")
                        RequeteCaracteristique.Append("WHERE REF.IDREF = " & dtDistinct.Rows(i).Item("IDREF"))
                        dtOtherData = dbAccess.executeRequeteSelect(RequeteCaracteristique.ToString).Tables(0)
                        dtOtherData = dtOtherData.Copy
                        For Each Ligne In dtOtherData.Rows
                            For j As Integer = 0 To dtOtherData.Columns.Count - 1
                                If Not TypeOf (Ligne.Item(dtOtherData.Columns(j).ColumnName)) Is DBNull Then
                                    dtligneCarac = dtCarac.NewRow
                                    dtligneCarac.Item("IDLGNDEVISFOUR") = dtDistinct.Rows(i).Item("IDLGNDEVISFOUR")
                                    dtligneCarac.Item("LIBELLE") = dtOtherData.Columns(j).ColumnName & " :"
                                    dtligneCarac.Item("VALEUR") = Ligne.Item(dtOtherData.Columns(j).ColumnName)
                                    dtCarac.Rows.Add(dtligneCarac)
                                End If
                            Next
                        Next
                        RequeteCaracteristique.Remove(0, Len(RequeteCaracteristique.ToString))
                    End If
                End If
                'TROIS
                'maj des effectivités
                If LignesPN IsNot Nothing Then
                    ' The part's effectivities are joined with ", " into one row.
                    If LignesPN(i).ImpressionEffectivity Then
                        RequeteCaracteristique.Append("Select EFFECTIVITE.LIBELLE ")
                        RequeteCaracteristique.Append("FROM REFEFFECTIVITE ")
                        RequeteCaracteristique.Append("LEFT OUTER JOIN EFFECTIVITE ON REFEFFECTIVITE.IDEFFECTIVITE = EFFECTIVITE.IDEFFECTIVITE ")
                        RequeteCaracteristique.Append("WHERE REFEFFECTIVITE.IDREF = " & dtDistinct.Rows(i).Item("IDREF"))
                        dtEffect = dbAccess.executeRequeteSelect(RequeteCaracteristique.ToString).Tables(0)
                        dtEffect = dtEffect.Copy
                        If dtEffect.Rows.Count > 0 Then
                            Dim Effectivity As New StringBuilder
                            For k As Integer = 0 To dtEffect.Rows.Count - 1
                                If k <> 0 Then Effectivity.Append(", ")
                                Effectivity.Append(dtEffect.Rows(k).Item("LIBELLE"))
                            Next k
                            dtligneCarac = dtCarac.NewRow
                            dtligneCarac.Item("IDLGNDEVISFOUR") = dtDistinct.Rows(i).Item("IDLGNDEVISFOUR")
                            dtligneCarac.Item("LIBELLE") = "Effectivity : "
                            dtligneCarac.Item("VALEUR") = Effectivity.ToString
                            dtCarac.Rows.Add(dtligneCarac)
                        End If
                        RequeteCaracteristique.Remove(0, Len(RequeteCaracteristique.ToString))
                    End If
                End If
                'QUATRE
                'maj des kits
                If LignesPN IsNot Nothing Then
                    ' KIT rows whose IDKIT is the line's part are listed as components. Each
                    ' component adds a vbCr and "P/N° : pn Qty q unit" to one text, and the whole
                    ' kit becomes a single row.
                    If LignesPN(i).ImpressionKit Then
                        RequeteCaracteristique.Append("SELECT KIT.IDKIT, KIT.IDREF AS IDREFKIT, KIT.QTE, UOM.LIBELLE, REF.PN ")
                        RequeteCaracteristique.Append("FROM REF ")
                        RequeteCaracteristique.Append("LEFT OUTER JOIN KIT ON REF.IDREF = KIT.IDREF ")
                        RequeteCaracteristique.Append("LEFT OUTER JOIN UOM ON KIT.IDUOM = UOM.IDUOM ")
                        RequeteCaracteristique.Append("WHERE KIT.IDKIT = " & dtDistinct.Rows(i).Item("IDREF"))
                        dtKitRef = dbAccess.executeRequeteSelect(RequeteCaracteristique.ToString).Tables(0)
                        dtKitRef = dtKitRef.Copy

                        Dim KitTablo As New StringBuilder
                        If dtKitRef.Rows.Count > 0 Then
                            For j As Integer = 0 To dtKitRef.Rows.Count - 1
                                KitTablo.Append(vbCr)
                                KitTablo.Append("P/N° : " & dtKitRef.Rows(j).Item("PN"))
                                KitTablo.Append(" Qty " & dtKitRef.Rows(j).Item("QTE"))
                                KitTablo.Append(" " & dtKitRef.Rows(j).Item("LIBELLE"))
                                RequeteCaracteristique.Remove(0, Len(RequeteCaracteristique.ToString))
                                'non tableau
                                RequeteCaracteristique.Append("SELECT CARACT.LIBELLE, CARACTKIT.VALEUR ")
                                RequeteCaracteristique.Append("FROM CARACTKIT ")
                                RequeteCaracteristique.Append("LEFT OUTER JOIN CARACT ON CARACTKIT.IDCARACT = CARACT.IDCARACT ")
                                RequeteCaracteristique.Append("WHERE (CARACT.LISTE = 0) AND (CARACTKIT.IDKIT = " & dtKitRef.Rows(j).Item("IDKIT") & ") AND (CARACTKIT.IDREF = " & dtKitRef.Rows(j).Item("IDREFKIT") & ")")
                                Dim dtKitRefDist As DataTable = dbAccess.executeRequeteSelect(RequeteCaracteristique.ToString).Tables(0)
                                dtKitRefDist = dtKitRefDist.Copy
                                ' The component's free-text characteristics are added in
                                ' parentheses as "label value, " pairs, followed by its list
                                ' characteristics with their value labels.
                                If dtKitRefDist.Rows.Count > 0 Then
                                    KitTablo.Append(" (")
                                    For Each cpt As DataRow In dtKitRefDist.Rows
                                        KitTablo.Append(cpt.Item("LIBELLE") & " ")
                                        KitTablo.Append(cpt.Item("VALEUR") & ", ")
                                    Next
                                End If
                                RequeteCaracteristique.Remove(0, Len(RequeteCaracteristique.ToString))

                                'tableau
                                RequeteCaracteristique.Append("SELECT CARACT.LIBELLE, VALEURCARACT.LIBELLE AS VALEURLIBELLE ")
                                RequeteCaracteristique.Append("FROM CARACTKIT ")
                                RequeteCaracteristique.Append("LEFT OUTER JOIN VALEURCARACT ON CARACTKIT.VALEUR = VALEURCARACT.IDVALEURCARACT ")
                                RequeteCaracteristique.Append("LEFT OUTER JOIN CARACT ON CARACTKIT.IDCARACT = CARACT.IDCARACT ")
                                RequeteCaracteristique.Append("WHERE (CARACT.LISTE = 1) AND (CARACTKIT.IDKIT = " & dtKitRef.Rows(j).Item("IDKIT") & ") AND (CARACTKIT.IDREF = " & dtKitRef.Rows(j).Item("IDREFKIT") & ")")
                                dtKitRefDist = dbAccess.executeRequeteSelect(RequeteCaracteristique.ToString).Tables(0)
                                dtKitRefDist = dtKitRefDist.Copy
                                If dtKitRefDist.Rows.Count > 0 Then
                                    KitTablo.Append(" (")
                                    For Each cpt As DataRow In dtKitRefDist.Rows
                                        KitTablo.Append(cpt.Item("LIBELLE") & " ")
                                        KitTablo.Append(cpt.Item("VALEURLIBELLE") & ", ")
                                    Next
                                End If
                                ' A trailing ", " is replaced by ")", so " (Color Red, " becomes "
                                ' (Color Red)".
                                If KitTablo.ToString.EndsWith(", ") Then
                                    KitTablo.Remove(Len(KitTablo.ToString) - 2, 2)
                                    KitTablo.Append(")")
                                End If
                            Next
                            'si résultat alors créer la ligne (une par ligne)
                            dtligneCarac = dtCarac.NewRow
                            dtligneCarac.Item("IDLGNDEVISFOUR") = dtDistinct.Rows(i).Item("IDLGNDEVISFOUR")
                            dtligneCarac.Item("LIBELLE") = "Kit Composed of : "
                            dtligneCarac.Item("VALEUR") = KitTablo.ToString
                            dtCarac.Rows.Add(dtligneCarac)

                        End If
                    End If
                End If

            Next i

            ' Comments of every line of the requests' principals, in comment rank order, returned
            ' as COMMENTAIRE.
            RequeteCaracteristique.Remove(0, Len(RequeteCaracteristique.ToString))
            RequeteCaracteristique.Append("SELECT ")
            RequeteCaracteristique.Append("COMLGNDEVISFOUR.VALEUR, LGNDEVISFOUR.IDLGNDEVISFOUR ")
            RequeteCaracteristique.Append("FROM LGNDEVISFOUR ")
            RequeteCaracteristique.Append("LEFT OUTER JOIN ")
            RequeteCaracteristique.Append("DEVISFOUR ON LGNDEVISFOUR.IDDEVISFOUR = DEVISFOUR.IDDEVISFOURPRINCIPAL ")
            RequeteCaracteristique.Append("RIGHT OUTER JOIN COMLGNDEVISFOUR ON COMLGNDEVISFOUR.IDLGNDEVISFOUR = LGNDEVISFOUR.IDLGNDEVISFOUR ")
            RequeteCaracteristique.Append("WHERE DEVISFOUR.IDDEVISFOUR IN " & jeton.ToString & " ")
            RequeteCaracteristique.Append("ORDER BY COMLGNDEVISFOUR.RANG")
            dtComm = dbAccess.executeRequeteSelect(RequeteCaracteristique.ToString).Tables(0)
            dtComm = dtComm.Copy()

            RequeteCaracteristique.Remove(0, Len(RequeteCaracteristique.ToString))
            'Ok sinon non
            If LignesPN IsNot Nothing Then
                'charact liste
                RequeteCaracteristique.Append("SELECT DISTINCT ")
                ' List characteristics (LISTE = 1) store the ID of a VALEURCARACT row, and the
                ' subquery replaces it with that row's label. Values that have no label are left
                ' out.
                RequeteCaracteristique.Append("CARACTLGNDEVISFOUR.IDLGNDEVISFOUR, CARACT.LIBELLE AS LIBELLECARACT, ")
                RequeteCaracteristique.Append("(SELECT LIBELLE FROM VALEURCARACT WHERE IDVALEURCARACT = CAST(CARACTLGNDEVISFOUR.VALEUR AS int)) AS VALEUR ")
                RequeteCaracteristique.Append("FROM CARACT ")
                RequeteCaracteristique.Append("RIGHT OUTER JOIN CARACTLGNDEVISFOUR ")
                RequeteCaracteristique.Append("RIGHT OUTER JOIN DEVISFOUR ")
                RequeteCaracteristique.Append("RIGHT OUTER JOIN LGNDEVISFOUR ON DEVISFOUR.IDDEVISFOURPRINCIPAL = LGNDEVISFOUR.IDDEVISFOUR ON CARACTLGNDEVISFOUR.IDLGNDEVISFOUR = LGNDEVISFOUR.IDLGNDEVISFOUR ON CARACT.IDCARACT = CARACTLGNDEVISFOUR.IDCARACT ")
                RequeteCaracteristique.Append("WHERE (CARACT.LISTE = 1) AND (DEVISFOUR.IDDEVISFOUR IN " & jeton.ToString & ") AND (NOT ((SELECT LIBELLE FROM VALEURCARACT WHERE IDVALEURCARACT = CAST(CARACTLGNDEVISFOUR.VALEUR AS int)) IS NULL)) ")
                RequeteCaracteristique.Append("ORDER BY CARACT.LIBELLE")
                dtTypeInterch = dbAccess.executeRequeteSelect(RequeteCaracteristique.ToString).Tables(0)
                dtTypeInterch = dtTypeInterch.Copy()
                ' Only rows whose line asks for characteristics in LignesPN are merged into
                ' dtCarac.
                For Each Ligne In dtTypeInterch.Rows
                    If CritereImpression(Ligne, LignesPN) Then
                        dtligneCarac = dtCarac.NewRow
                        dtligneCarac.Item("IDLGNDEVISFOUR") = Ligne.Item("IDLGNDEVISFOUR")
                        dtligneCarac.Item("LIBELLE") = Ligne.Item("LIBELLECARACT")
                        dtligneCarac.Item("VALEUR") = Ligne.Item("VALEUR")
                        dtCarac.Rows.Add(dtligneCarac)
                    End If
                Next
            End If
            'on change TOUS les noms de tables 
            'et on les ajoute au DATASET en cours
            dtDistinct.TableName = "Table"
            dtComm.TableName = "COMMENTAIRE"
            dtCarac.TableName = "CARACTERISTIQUEVALEUR"
            dtInfosfourn.TableName = "INFOSFOURNISSEUR"
            ds.Tables.Add(dtDistinct)
            ds.Tables.Add(dtComm)
            ds.Tables.Add(dtCarac)
            ds.Tables.Add(dtInfosfourn)
            'ajout des infos site
            Dim dtsite As DTS_Infossite_Print = CSite.getInfosPrint(dbAccess, IDsitetemp)
            ' Uses the site of the principal read from the rows above. Copied under the same
            ' one-DataSet-per-table rule.
            ds.Tables.Add(dtsite.TBL_INFOSSITE_PRINT.Copy)
        End If

        Return ds
    End Function

    ''' <summary>
    ''' Renvoie les infos de la méthode d'envoi
    ''' </summary>
    ''' <returns>DataSet correspondant</returns>
    Public Function getSentInfos() As DataSet
        ' Sending history of IDRFQ, newest first, with the operator's name. The INNER JOIN leaves
        ' out rows whose operator has no UTILISATEUR row.
        Return dbAccess.executeRequeteSelect("SELECT NUMVERSION, DATEENVOI, METHODE, AUTRE, REMARQUE, UTILISATEUR.PRENOM + ' ' + UTILISATEUR.NOM AS OPERATEUR FROM INFOSENVOIDEVISFOUR INNER JOIN UTILISATEUR ON UTILISATEUR.IDUTILISATEUR = INFOSENVOIDEVISFOUR.IDOPERATEUR WHERE IDDEVISFOUR = " & IDRFQ & " ORDER BY DATEENVOI DESC")
    End Function

    ''' <summary>
    ''' Retourne la liste des PO en attente de création selon le contexte
    ''' </summary>
    ''' <returns>DataSet</returns>
    Public Function getListePOEnAttente(ByVal Spread As String, ByVal Filtre() As String, ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False) As System.Data.DataSet

        ' Reloads IDFournisseur from DEVISFOUR, then lists POs with status 30 for that supplier
        ' through CreerRequeteFiltre; the WHERE is carried inside the FROM text handed to it.
        Me.IDFournisseur = CInt(dbAccess.executeRequeteSelectUnique("SELECT IDFOUR FROM DEVISFOUR WHERE IDDEVISFOUR = " & Me.IDRFQ))
        Tool.setAccesBD(dbAccess)

        Return dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser,
        "CMDFOUR.IDCMDFOUR",
        "FROM CMDFOUR LEFT JOIN TIERS ON CMDFOUR.IDFOUR = TIERS.IDTIERS LEFT JOIN " & _
        "STATUT ON CMDFOUR.IDSTATUT = STATUT.IDSTATUT LEFT JOIN " & _
        "CRITICITE ON CMDFOUR.IDCRITICITE = CRITICITE.IDCRITICITE LEFT JOIN TIERS AS TIERS2 ON CMDFOUR.IDSITE = TIERS2.IDTIERS " & _
        "WHERE CMDFOUR.IDSTATUT = " & 30 & " AND CMDFOUR.IDFOUR = " & Me.IDFournisseur, Filtre, "", True, DisplayAll))

    End Function

    ''' <summary>
    ''' Renvoie si le document générique contient déjà une PO en création
    ''' </summary>
    ''' <returns>Booléan</returns>
    Public Function existPOEnCreation() As Boolean
        ' Returns True when at least one PO with status 30 exists for the request's supplier.
        ' IDFournisseur is refreshed from DEVISFOUR first.
        Me.IDFournisseur = CInt(dbAccess.executeRequeteSelectUnique("SELECT IDFOUR FROM DEVISFOUR WHERE IDDEVISFOUR = " & Me.IDRFQ))

        Return dbAccess.executeRequeteSelectUnique("SELECT COUNT(CMDFOUR.IDCMDFOUR) FROM CMDFOUR LEFT JOIN STATUT ON CMDFOUR.IDSTATUT = STATUT.IDSTATUT WHERE CMDFOUR.IDSTATUT = " & 30 & " AND CMDFOUR.IDFOUR = " & Me.IDFournisseur) <> 0
    End Function

    ''' <summary>
    ''' Returns True when some LignesPN entry has the row's IDLGNDEVISFOUR and asks for
    ''' characteristics. An empty array gives False. When no entry matches, the loop ends without a
    ''' Return, so the Boolean default, False, is returned.
    ''' </summary>
    Private Function CritereImpression(ByVal CaractRow As DataRow, ByVal LignesPN() As CDevisClient.InfoslignePN) As Boolean
        If LignesPN.GetLength(0) = 0 Then
            Return False
        Else
            Dim cptPN As Integer
            For cptPN = 0 To LignesPN.GetLength(0) - 1
                If CaractRow.Item("IDLGNDEVISFOUR") = LignesPN(cptPN).IDLGN And LignesPN(cptPN).ImpressionCharacteristic Then
                    Return True
                End If
            Next cptPN
        End If
    End Function

End Class
