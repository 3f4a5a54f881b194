Imports System.Text
Imports AMS_DBTools
Imports PeldeRex

''' --------------------------------------------------------------------------------
''' <summary>
''' Classe de gestion des commandes client.
''' </summary>
''' <history>
''' 	mardi 25 novembre 2008	Modifié
''' </history>
''' --------------------------------------------------------------------------------
<Serializable()> _
Public MustInherit Class CCmdClient

#Region "Attributs"

    ''' <summary>
    ''' Key of the CMDCLIENT row. Every load, update and delete in this class filters on it, and
    ''' saveGeneralInfos overwrites it with a newly allocated ID before inserting.
    ''' </summary>
    Public IDCmdClient As Integer
    ''' <summary>
    ''' A value of 0 means no NUMDOC row exists yet. saveGeneralInfos and modifyGeneralInfos then
    ''' create one and store its new ID here before writing CMDCLIENT.
    ''' </summary>
    Public IDNumDoc As Integer
    ''' <summary>
    ''' Used only when a NUMDOC row is created. getInfosGeneral does not load it, so it must be set
    ''' before saving a new number.
    ''' </summary>
    Public IDFormat As Integer
    Public IDCriticite As Integer
    Public IDDevise As Integer
    Public IDClient As Integer
    Public IDSite As Integer
    Public IDModePaiement As Integer
    Public IDDelaisPaiement As Integer
    Public IDTVA As Integer
    Public IDBanette As Integer

    ''' <summary>
    ''' Order number. DejaPresent checks it for uniqueness against CMDCLIENT.NUMDOC, and a newly
    ''' created NUMDOC row also takes it as its label.
    ''' </summary>
    Public Numero As String
    Public DateCmd As Date
    Public DateReceptionCmd As Date
    Public Operateur As String
    ''' <summary>
    ''' Display text built by the load query as client code, a dash, then client name. No save or
    ''' update writes it back.
    ''' </summary>
    Public Client As String
    Public Commentaire As String
    Public RefClient As String
    ''' <summary>
    ''' Stored in PARTIEL as a number: True becomes 1 and False becomes 0.
    ''' </summary>
    Public ExpeditionPartielle As Boolean
    Public ComExpPartielle As String
    Public Banette As String
    Public DescriptionBanette As String
    ''' <summary>
    ''' m_flagIntersite and m_flagWO together encode IDTYPEREQ: 1 sets only the intersite flag, 2
    ''' sets only the work-order flag, and any other value clears both. When both flags are True,
    ''' saving writes 2.
    ''' </summary>
    Public m_flagIntersite As Boolean
    Public m_flagDS As Boolean
    ''' <summary>
    ''' Loaded from the AUTODS setting of the order's site through the INFOSSITE join. The save and
    ''' update queries never write it.
    ''' </summary>
    Public m_flgAUTODS As Boolean
    ''' <summary>
    ''' Filled by getInfosContact, one element per CONTACTCMDCLIENT row. enregistreContacts walks
    ''' the same array and deletes, updates or inserts each element depending on its name and
    ''' IDContact.
    ''' </summary>
    Public Contact() As Third.CContact
    ''' <summary>
    ''' CoordLiv and CoordFact map to the L- and F-prefixed columns of INFOSCMDCLIENT. Setting
    ''' either to Nothing makes saves and updates skip that group of columns.
    ''' </summary>
    Public CoordLiv As New Third.CCoordonnees
    Public CoordFact As New Third.CCoordonnees
    ''' <summary>
    ''' Forwarder chosen for the order. An IDTransitaire of -1 tells saves to blank the forwarder
    ''' columns, and in saveGeneralInfos a value of 0 leaves them untouched.
    ''' </summary>
    Public Transitaire As New Third.CForwardAgent.SForwardingAgent

    ''' <summary>
    ''' IDStatut and IDOperateur are written to IDSTATUT and IDOPSTATUT. Operateur is only loaded,
    ''' as the status user's first name and last name, and is never saved.
    ''' </summary>
    <Serializable()> _
     Public Structure SStatut
        Dim IDStatut As Integer
        Dim IDOperateur As Integer
        Dim Operateur As String
    End Structure
    Public InfosStatut As New SStatut

    ''' <summary>
    ''' One sending record for the order. EnregistreInfosEnvoi writes it only when IDOperateur is
    ''' not 0, and getInfosGeneral loads only NumVersion, as the highest version already stored.
    ''' </summary>
    <Serializable()> _
    Public Class SEnvoi
        Public Remarque As String
        Public NumVersion As Integer
        Public IDOperateur As Integer
        Public Methode As MethodEnvoi
        Public Autre As String
        Public DateEnvoi As Date
    End Class
    Public InfosEnvoi As New SEnvoi

    ''' <summary>
    ''' EnregistreInfosEnvoi stores these as the codes FAX, MAIL, SITA and AUTR.
    ''' </summary>
    Public Enum MethodEnvoi
        Fax
        Mail
        SITA
        Autre
    End Enum

    Public Expeditions As DataSet
    ''' <summary>
    ''' A value above 0 is stored in IDKIT_WORKORDER; 0 or a negative value is stored as SQL null.
    ''' </summary>
    Public IDKIT_WorkOrder As Integer
    Public m_flagWO As Boolean

    ''' <summary>
    ''' Marked NonSerialized, so a deserialized instance has no connection until setAccesBD is
    ''' called again.
    ''' </summary>
    <NonSerialized()> _
    Protected dbAccess As New AMS_DBTools.CDBAccess
    ''' <summary>
    ''' Shared scratch buffer. Each method assigns a new instance before building its statement,
    ''' while getInfosContact and getInfosTransitaire declare a local of the same name that hides
    ''' it.
    ''' </summary>
    Protected StringBuilder As StringBuilder
    ''' <summary>
    ''' Receives the connection through Tool.setAccesBD before getFirstID or CreerRequeteFiltre is
    ''' used, so that new IDs and filtered queries use the same database as dbAccess.
    ''' </summary>
    Protected Tool As New CTools
    ''' <summary>
    ''' ConvertDBNull takes the column value and a default, and the second argument decides what a
    ''' null column turns into: 0, empty text or False in this class.
    ''' </summary>
    Protected Converter As New CConvert
#End Region

#Region "Propriétés"
    ''' <summary>
    ''' Fills the delivery-address print table of a new typed dataset through CDataSetAdapter. The
    ''' adapter is built with a fixed identifier and this instance's connection, and receives the
    ''' order ID converted to text. The dataset is returned whether or not the load produced rows.
    ''' </summary>
    Public Function getDeliveryAdress_Print() As DTS_cmdclient_deliveryadress_print
        Dim dtsDeliveryAdress_Print As New DTS_cmdclient_deliveryadress_print

        With New CDataSetAdapter(2101, dbAccess)
            .load(dtsDeliveryAdress_Print.TBL_VCMDCLIENT_DELIVERYADRESS_PRINT, CStr(Me.IDCmdClient))
        End With

        Return dtsDeliveryAdress_Print
    End Function
#End Region

#Region "Fonctions publiques"

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Fixe la connexion à la base de données.
    ''' </summary>
    ''' <history>
    ''' 	mardi 20 septembre 2005	Créé
    ''' </history>
    ''' --------------------------------------------------------------------------------
    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        ' Replaces the connection used by every query in this class. It also gets passed on to
        ' Tool and to each contact before they run their own statements.
        Me.dbAccess = dbAccess
    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Renvoie les informations de contact
    ''' </summary>
    ''' <history>
    ''' 	Mardi 02/12/2008	Créé
    ''' </history>
    ''' --------------------------------------------------------------------------------
    Public Sub getInfosContact(ByVal Spread As String, ByVal IDUser As Integer)

        ' Fills Contact from the contact rows of this order, joined to the department label and to
        ' the site name from COORD.
        Dim ds As New DataSet
        Dim Requete As StringBuilder
        Dim StringBuilder As New StringBuilder

        ' This select list has no SELECT keyword, and the FROM and WHERE parts are built
        ' separately. The three parts go to Tool.CreerRequeteFiltre with Spread and IDUser, and
        ' the statement actually run is whatever that helper returns.
        StringBuilder.Append("CONTACTCMDCLIENT.IDCONTACT, CONTACTCMDCLIENT.NOM, CONTACTCMDCLIENT.PRENOM, CONTACTCMDCLIENT.FONCTION, CONTACTCMDCLIENT.ADRESSE1, CONTACTCMDCLIENT.ADRESSE2, CONTACTCMDCLIENT.ADRESSE3, CONTACTCMDCLIENT.ZC, CONTACTCMDCLIENT.VILLE, CONTACTCMDCLIENT.ETAT, CONTACTCMDCLIENT.IDPAYS, CONTACTCMDCLIENT.TEL, CONTACTCMDCLIENT.DOMICILE, CONTACTCMDCLIENT.FAX, CONTACTCMDCLIENT.MAIL, CONTACTCMDCLIENT.MOBILE, CONTACTCMDCLIENT.SITA, CONTACTCMDCLIENT.IDDEPARTEMENT, CONTACTCMDCLIENT.IDTIERS, CONTACTCMDCLIENT.IDSITE, CONTACTCMDCLIENT.DEFAUT, DEPARTEMENT.LIBELLE, COORD.NOMSITE, CONTACTCMDCLIENT.NOTE")
        Requete = New StringBuilder
        Requete.Append("FROM CONTACTCMDCLIENT LEFT JOIN DEPARTEMENT ON CONTACTCMDCLIENT.IDDEPARTEMENT = DEPARTEMENT.IDDEPARTEMENT " & _
                       "LEFT JOIN COORD ON COORD.IDCOORD = CONTACTCMDCLIENT.IDSITE")

        Dim StringBuilder2 As New StringBuilder
        StringBuilder2.Append("WHERE CONTACTCMDCLIENT.IDCMDCLIENT = ").Append(Me.IDCmdClient)

        Tool.setAccesBD(dbAccess)
        ds = dbAccess.executeRequeteSelect(Tool.CreerRequeteFiltre(Spread, IDUser, StringBuilder.ToString, Requete.ToString, Nothing, StringBuilder2.ToString(), False, True, "", "", "", ""), -1)

        ' Contact is replaced only when at least one row comes back; with no rows, the array from
        ' an earlier load stays as it was.
        If ds.Tables(0).Rows.Count > 0 Then

            ' The array is sized to the row count, for example 3 rows give indices 0 to 2. Every
            ' element is a new CContact, so earlier objects are dropped.
            ReDim Contact(ds.Tables(0).Rows.Count - 1)

            For i As Integer = 0 To Contact.GetUpperBound(0)

                Contact(i) = New Third.CContact
                Contact(i).IDContact = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDCONTACT"), 0)
                Contact(i).Nom = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("NOM"), "")
                Contact(i).Prenom = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("PRENOM"), "")
                Contact(i).Fonction = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("FONCTION"), "")
                Contact(i).Adresse1 = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("ADRESSE1"), "")
                Contact(i).Adresse2 = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("ADRESSE2"), "")
                Contact(i).Adresse3 = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("ADRESSE3"), "")
                Contact(i).ZC = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("ZC"), "")
                Contact(i).Ville = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("VILLE"), "")
                Contact(i).Etat = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("ETAT"), "")
                Contact(i).IDPays = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDPAYS"), 0)
                Contact(i).Tel = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("TEL"), "")
                Contact(i).Domicile = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("DOMICILE"), "")
                Contact(i).Fax = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("FAX"), "")
                Contact(i).Mail = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("MAIL"), "")
                Contact(i).Portable = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("MOBILE"), "")
                Contact(i).SITA = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("SITA"), "")
                Contact(i).IDDepartement = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDDEPARTEMENT"), 0)
                ' LIBELLE is the department label from the DEPARTEMENT join and NOMSITE is the
                ' site name from the COORD join. Both come back empty when the join finds nothing.
                Contact(i).Departement = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("LIBELLE"), "")
                Contact(i).Note = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("NOTE"), "")
                Contact(i).IDTiers = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDTIERS"), 0)
                Contact(i).IDSite = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDSITE"), 0)
                Contact(i).NomSite = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("NOMSITE"), "")
                Contact(i).Defaut = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("DEFAUT"), 0)
            Next
        End If
        ds = Nothing
    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Renvoie les informations concernant les coordonnées
    ''' </summary>
    ''' <param name="TypeCoord">F : facturation, L : livraison</param>
    ''' <history>
    ''' 	Mardi 02/12/2008	Créé
    ''' </history>
    ''' --------------------------------------------------------------------------------
    Public Sub getInfosCoord(ByVal TypeCoord As Char)

        Dim ds As New DataSet

        StringBuilder = New StringBuilder
        ' TypeCoord is spliced in as a column prefix, so 'F' reads FNOMSITE, FADRESSE1 and so on.
        ' The Select Case below reads back columns with the same letter, so the two must stay in
        ' step.
        StringBuilder.Append("SELECT INFOSCMDCLIENT." & TypeCoord & "NOMSITE, INFOSCMDCLIENT." & TypeCoord & "ADRESSE1, INFOSCMDCLIENT." & TypeCoord & "ADRESSE2, INFOSCMDCLIENT." & TypeCoord & "ADRESSE3, INFOSCMDCLIENT." & TypeCoord & "ZC, INFOSCMDCLIENT." & TypeCoord & "VILLE, INFOSCMDCLIENT." & TypeCoord & "ETAT, INFOSCMDCLIENT." & TypeCoord & "IDPAYS, INFOSCMDCLIENT." & TypeCoord & "TEL, INFOSCMDCLIENT." & TypeCoord & "FAX, INFOSCMDCLIENT." & TypeCoord & "MAIL FROM INFOSCMDCLIENT WHERE INFOSCMDCLIENT.IDCMDCLIENT = ").Append(Me.IDCmdClient)
        ' This method does not call Tool.setAccesBD; it relies on dbAccess having already been
        ' set.
        ds = dbAccess.executeRequeteSelect(StringBuilder.ToString, -1)

        ' Only the first row is used. With no INFOSCMDCLIENT row, CoordFact or CoordLiv keeps its
        ' current object.
        If ds.Tables(0).Rows.Count > 0 Then
            ' 'F' replaces CoordFact and 'L' replaces CoordLiv, each with a new object, so no
            ' earlier value survives in that group.
            Select Case TypeCoord
                Case "F" ' Facturation
                    CoordFact = New Third.CCoordonnees
                    CoordFact.NomSite = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("FNOMSITE"), "")
                    CoordFact.Adresse1 = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("FADRESSE1"), "")
                    CoordFact.Adresse2 = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("FADRESSE2"), "")
                    CoordFact.Adresse3 = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("FADRESSE3"), "")
                    CoordFact.ZC = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("FZC"), "")
                    CoordFact.Ville = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("FVILLE"), "")
                    CoordFact.Etat = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("FETAT"), "")
                    CoordFact.IDPays = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("FIDPAYS"), 0)
                    CoordFact.Tel = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("FTEL"), "")
                    CoordFact.Fax = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("FFAX"), "")
                    CoordFact.Mail = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("FMAIL"), "")
                Case "L" ' Destination de la livraison
                    CoordLiv = New Third.CCoordonnees
                    CoordLiv.NomSite = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LNOMSITE"), "")
                    CoordLiv.Adresse1 = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LADRESSE1"), "")
                    CoordLiv.Adresse2 = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LADRESSE2"), "")
                    CoordLiv.Adresse3 = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LADRESSE3"), "")
                    CoordLiv.ZC = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LZC"), "")
                    CoordLiv.Ville = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LVILLE"), "")
                    CoordLiv.Etat = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LETAT"), "")
                    CoordLiv.IDPays = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LIDPAYS"), 0)
                    CoordLiv.Tel = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LTEL"), "")
                    CoordLiv.Fax = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LFAX"), "")
                    CoordLiv.Mail = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LMAIL"), "")
            End Select

        End If
        ds = Nothing

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Renvoie les informations sur le transitaire
    ''' </summary>
    ''' <history>
    ''' 	Mardi 05/12/2008	Créé
    ''' </history>
    ''' --------------------------------------------------------------------------------
    Public Function getInfosTransitaire() As Third.CForwardAgent.SForwardingAgent

        ' This local hides the Transitaire field. The method returns the loaded forwarder and
        ' leaves the field unchanged, so the caller must assign the result.
        Dim Transitaire As New Third.CForwardAgent.SForwardingAgent
        Dim ds As New DataSet
        Dim StringBuilder As New StringBuilder

        ' The LEFT JOINs through CMDCLIENT and COMPTETRANS produce one row per account linking the
        ' order's client to this forwarder. The forwarder columns repeat on each row, and there is
        ' a single row with null account fields when no account exists.
        StringBuilder.Append("SELECT INFOSCMDCLIENT.IDTRANSITAIRE, INFOSCMDCLIENT.TNOMSITE, INFOSCMDCLIENT.TADRESSE1, INFOSCMDCLIENT.TADRESSE2, INFOSCMDCLIENT.TADRESSE3, INFOSCMDCLIENT.TZC, INFOSCMDCLIENT.TVILLE, INFOSCMDCLIENT.TETAT, INFOSCMDCLIENT.TIDPAYS, INFOSCMDCLIENT.TTEL, INFOSCMDCLIENT.TFAX, INFOSCMDCLIENT.TMAIL, INFOSCMDCLIENT.IDCOMPTE AS IDCOMPTECMD, COMPTE.IDCOMPTE, COMPTE.LIBELLE AS COMPTE " & _
                             "FROM INFOSCMDCLIENT INNER JOIN CMDCLIENT ON INFOSCMDCLIENT.IDCMDCLIENT = CMDCLIENT.IDCMDCLIENT " & _
                             "LEFT JOIN COMPTETRANS ON CMDCLIENT.IDCLIENT = COMPTETRANS.IDTIERS AND COMPTETRANS.IDTRANS = INFOSCMDCLIENT.IDTRANSITAIRE " & _
                             "LEFT JOIN COMPTE ON COMPTETRANS.IDCOMPTE = COMPTE.IDCOMPTE " & _
                             "WHERE INFOSCMDCLIENT.IDCMDCLIENT = " & Me.IDCmdClient)
        ds = dbAccess.executeRequeteSelect(StringBuilder.ToString, -1)

        If ds.Tables(0).Rows.Count > 0 Then

            ' informations communes
            Transitaire.IDTransitaire = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDTRANSITAIRE"), -1)
            ' IDCOMPTECMD is the account recorded on the order itself. The Comptes list below
            ' instead holds every account available for this client and forwarder pair.
            Transitaire.IDCompte = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDCOMPTECMD"), 0)

            ' coordonnees prévues
            Transitaire.Coord = New Third.CCoordonnees
            Transitaire.Coord.IDPays = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("TIDPAYS"), 0)
            Transitaire.Coord.NomSite = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("TNOMSITE"), "")
            Transitaire.Coord.Adresse1 = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("TADRESSE1"), "")
            Transitaire.Coord.Adresse2 = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("TADRESSE2"), "")
            Transitaire.Coord.Adresse3 = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("TADRESSE3"), "")
            Transitaire.Coord.ZC = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("TZC"), "")
            Transitaire.Coord.Ville = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("TVILLE"), "")
            Transitaire.Coord.Etat = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("TETAT"), "")
            Transitaire.Coord.Tel = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("TTEL"), "")
            Transitaire.Coord.Fax = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("TFAX"), "")
            Transitaire.Coord.Mail = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("TMAIL"), "")

            ' The test looks only at the first row's account. For example, 3 linked accounts give
            ' 3 rows and Comptes entries 0 to 2, while no linked account gives a null IDCOMPTE,
            ' read as 0, so Comptes becomes Nothing.
            If Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDCOMPTE"), 0) <> 0 Then

                ReDim Transitaire.Comptes(ds.Tables(0).Rows.Count - 1)

                For i As Integer = 0 To Transitaire.Comptes.GetUpperBound(0)
                    Transitaire.Comptes(i).IDCompte = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("IDCOMPTE"), 0)
                    Transitaire.Comptes(i).Libelle = Converter.ConvertDBNull(ds.Tables(0).Rows(i)("COMPTE"), "")
                Next
            Else
                Transitaire.Comptes = Nothing
            End If

        End If
        ds = Nothing
        Return Transitaire

    End Function

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Renvoie la liste des sites selon l'utilisateur connecté
    ''' </summary>
    ''' <returns>DataSet</returns>
    ''' <history>
    ''' 	samedi 07 octobre 2006	Modifié
    ''' </history>
    ''' --------------------------------------------------------------------------------
    Public Overridable Function getListeSites(ByVal IDUser As Integer, Optional ByVal FlagSiteReq As Boolean = True) As DataSet

        Dim Requete As String

        ' Lists the sites the user is attached to through UTILISATEURSITE, with each site's key
        ' and name taken from TIERS.
        Requete = "SELECT TIERS.IDTIERS, TIERS.NOM FROM UTILISATEUR INNER JOIN UTILISATEURSITE ON UTILISATEURSITE.IDUTILISATEUR = UTILISATEUR.IDUTILISATEUR INNER JOIN TIERS ON TIERS.IDTIERS = UTILISATEURSITE.IDSITE WHERE UTILISATEUR.IDUTILISATEUR = " & IDUser

        If FlagSiteReq = False Then
            ' cas particulier ou on veut retirer le site du client de la liste
            Dim IDSiteReq As Integer = dbAccess.executeRequeteSelectUnique("SELECT IDSITE FROM CMDCLIENT WHERE IDCMDCLIENT=" & Me.IDCmdClient, -1)
            Requete &= " AND TIERS.IDTIERS <> " & IDSiteReq
        End If

        ' The sort is appended after the optional exclusion so that ORDER BY stays the last
        ' clause.
        Requete &= " ORDER BY TIERS.NOM ASC"

        Return dbAccess.executeRequeteSelect(Requete, -1)

    End Function

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Renvoie les info générales liées à une commande client.
    ''' </summary>
    ''' <history>
    ''' 	Lundi 28 juillet 2008	Modifié
    ''' </history>
    ''' --------------------------------------------------------------------------------
    Protected Function getInfosGeneral()

        ' Fills the general fields of this instance from the VCMDCLIENT view. No return value is
        ' assigned, so callers use it only for these fields. When no row matches IDCmdClient,
        ' every field keeps its previous value.
        Dim ds As New DataSet

        StringBuilder = New StringBuilder
        ' All joins are LEFT JOINs, so a missing site setting, client, status user or tray leaves
        ' null columns, which ConvertDBNull turns into defaults. CLIENT is built here as the
        ' client code, a dash, then the name.
        StringBuilder.Append("SELECT " & _
                             "VCMDCLIENT.IDCRITICITE, VCMDCLIENT.IDCLIENT, VCMDCLIENT.IDNUMDOC, " & _
                             "VCMDCLIENT.NUMDOC, TIERS.CODE + ' - ' + TIERS.NOM AS CLIENT, VCMDCLIENT.IDSITE, " & _
                             "INFOSSITE.AUTODS as AUTODS, " & _
                             "VCMDCLIENT.IDSTATUT, VCMDCLIENT.IDOPSTATUT, VCMDCLIENT.IDBANETTE, " & _
                             "UTILISATEUR.PRENOM + ' ' + UTILISATEUR.NOM AS OPSTATUT, " & _
                             "VCMDCLIENT.OPERATEUR, VCMDCLIENT.COMMENTAIRE, VCMDCLIENT.REFCLIENT, " & _
                             "VCMDCLIENT.IDTVA, VCMDCLIENT.IDMODEPAIEMENT, VCMDCLIENT.IDDELAISPAIEMENT, " & _
                             "VCMDCLIENT.IDDEVISE, VCMDCLIENT.DATECMD, VCMDCLIENT.DATERECEPTIONCMD, " & _
                             "VCMDCLIENT.PARTIEL, VCMDCLIENT.COMPARTIEL, VCMDCLIENT.IDKIT_WORKORDER, " & _
                             "BANETTE.LIBELLE, BANETTE.DESCRIPTION, " & _
                             "VCMDCLIENT.IDTYPEREQ " & _
                             "FROM VCMDCLIENT LEFT JOIN INFOSSITE ON VCMDCLIENT.IDSITE = INFOSSITE.IDTIERS " & _
                             "LEFT JOIN TIERS ON VCMDCLIENT.IDCLIENT = TIERS.IDTIERS " & _
                             "LEFT JOIN UTILISATEUR ON VCMDCLIENT.IDOPSTATUT = UTILISATEUR.IDUTILISATEUR " & _
                             "LEFT JOIN BANETTE ON VCMDCLIENT.IDBANETTE = BANETTE.IDBANETTE " & _
                             "WHERE VCMDCLIENT.IDCMDCLIENT = ").Append(Me.IDCmdClient)
        ds = dbAccess.executeRequeteSelect(StringBuilder.ToString, -1)

        If ds.Tables(0).Rows.Count > 0 Then
            Me.IDCriticite = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDCRITICITE"), 0)
            Me.IDModePaiement = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDMODEPAIEMENT"), 0)
            Me.IDDelaisPaiement = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDDELAISPAIEMENT"), 0)
            Me.IDTVA = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDTVA"), 0)
            Me.IDClient = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDCLIENT"), 0)
            Me.IDNumDoc = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDNUMDOC"), 0)
            ' IDBanette and the LIBELLE and DESCRIPTION columns read below all come from the same
            ' BANETTE join.
            Me.IDBanette = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDBANETTE"), 0)
            Me.Numero = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("NUMDOC"), "")
            Me.Client = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("CLIENT"), "")
            Me.Operateur = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("OPERATEUR"), "")
            Me.Commentaire = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("COMMENTAIRE"), "")
            Me.RefClient = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("REFCLIENT"), "")
            Me.DateCmd = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("DATECMD"), 0)
            Me.DateReceptionCmd = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("DATERECEPTIONCMD"), 0)
            Me.IDDevise = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDDEVISE"), 0)
            Me.IDSite = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDSITE"), 0)
            ' A missing INFOSSITE row gives the default 0, read as False.
            Me.m_flgAUTODS = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("AUTODS"), 0)
            Me.ExpeditionPartielle = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("PARTIEL"), False)
            Me.ComExpPartielle = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("COMPARTIEL"), "")
            Me.InfosStatut.IDOperateur = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDOPSTATUT"), 0)
            Me.InfosStatut.IDStatut = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDSTATUT"), 0)
            Me.InfosStatut.Operateur = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("OPSTATUT"), "")
            ' This is a second query on the sending history. MAX returns null when the order has
            ' no sending row, and that null becomes 0. The value is then written back as given by
            ' the next EnregistreInfosEnvoi call.
            Me.InfosEnvoi.NumVersion = Converter.ConvertDBNull(Me.dbAccess.executeRequeteSelectUnique("SELECT MAX(NUMVERSION) FROM INFOSENVOICMDCLIENT WHERE IDCMDCLIENT = " & Me.IDCmdClient, -1), 0)
            Me.Banette = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("LIBELLE"), "")
            Me.DescriptionBanette = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("DESCRIPTION"), "")

            ' Decodes the request type into the two flags: 1 means intersite, 2 means work order,
            ' and 0, null or any other value sets neither. This is the reverse of the encoding in
            ' saveGeneralInfos and modifyGeneralInfos.
            Dim IDTYPE As Integer = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDTYPEREQ"), 0)
            Me.m_flagIntersite = (IDTYPE = 1)
            Me.m_flagWO = (IDTYPE = 2)

            Me.IDKIT_WorkOrder = Converter.ConvertDBNull(ds.Tables(0).Rows(0)("IDKIT_WORKORDER"), 0)

        End If
        ds = Nothing
    End Function

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' sauvegarder les infos general d'une commande client.
    ''' </summary>
    ''' <param name="IDUser">IDUser</param>
    ''' <history>
    ''' 	Vendredi 05/09/2008	Créé
    ''' </history>
    ''' --------------------------------------------------------------------------------
    Protected Function saveGeneralInfos(ByVal IDUser As Integer, ByVal IDType As Integer) As Integer

        ' on teste si c'est pas déja présent
        If DejaPresent() Then Throw New DuplicateNameException

        ' Inserts a new order. Before this point DejaPresent has thrown DuplicateNameException if
        ' another order already uses Numero, and the new key is then allocated. The steps after
        ' that must keep this order: NUMDOC, CMDCLIENT, an empty INFOSCMDCLIENT row, the address
        ' and forwarder updates on that row, and finally the contacts and the sending record.
        Dim IDInfosCmdClient As Integer
        ' Tool needs the connection before getFirstID allocates the next key for CMDCLIENT and,
        ' when needed, for NUMDOC.
        Tool.setAccesBD(dbAccess)
        ' on calcule son ID
        Me.IDCmdClient = Tool.getFirstID("CMDCLIENT", "IDCMDCLIENT")

        ' test du num document
        If Me.IDNumDoc = 0 Then

            ' on calcule son ID
            IDNumDoc = Tool.getFirstID("NUMDOC", "IDNUMDOC")
            ' on sauvegarde le numero
            Me.StringBuilder = New StringBuilder
            ' A NUMDOC row is created only when the order has no number row yet. It stores
            ' IDFormat, Numero as label, the user and the current time, and the new key then goes
            ' into CMDCLIENT.IDNUMDOC.
            Me.StringBuilder.Append("INSERT INTO NUMDOC(IDNUMDOC, IDFORMAT, LIBELLE, [USER], DATE, idsoustypedoc) VALUES(")
            Me.StringBuilder.Append(Me.IDNumDoc).Append(", ")
            Me.StringBuilder.Append(Me.IDFormat).Append(", """)
            Me.StringBuilder.Append(TexteSQL(Me.Numero)).Append(""", ")
            Me.StringBuilder.Append(IDUser).Append(", """)
            Me.StringBuilder.Append(Date.Now).Append(""", " & 2 & ")")
            dbAccess.executeRequeteAction(Me.StringBuilder.ToString, -1)

        End If

        Me.StringBuilder = New StringBuilder
        ' This is INSERT with SELECT from UTILISATEUR filtered on IDUser, so the bare MAIL in the
        ' value list copies that user's MAIL column into MAILOPERATEUR. When IDUser matches no
        ' user, the SELECT yields no row and no order row is inserted.
        Me.StringBuilder.Append("INSERT INTO CMDCLIENT(IDCMDCLIENT, IDTYPE, IDSTATUT, IDOPSTATUT, IDCRITICITE, IDMODEPAIEMENT, IDDELAISPAIEMENT, IDTVA, IDCLIENT, IDDEVISE, IDNUMDOC, IDSITE, IDBANETTE, NUMDOC, OPERATEUR, MAILOPERATEUR, COMMENTAIRE, REFCLIENT, DATECMD, DATERECEPTIONCMD, PARTIEL, COMPARTIEL, IDKIT_WORKORDER, IDTYPEREQ, [USER], DATE) SELECT ")
        Me.StringBuilder.Append(Me.IDCmdClient).Append(", ")
        Me.StringBuilder.Append(IDType).Append(", ")
        Me.StringBuilder.Append(Me.InfosStatut.IDStatut).Append(", ")
        Me.StringBuilder.Append(Me.InfosStatut.IDOperateur).Append(", ")
        Me.StringBuilder.Append(Me.IDCriticite).Append(", ")
        Me.StringBuilder.Append(Me.IDModePaiement).Append(", ")
        Me.StringBuilder.Append(Me.IDDelaisPaiement).Append(", ")
        Me.StringBuilder.Append(Me.IDTVA).Append(", ")
        Me.StringBuilder.Append(Me.IDClient).Append(", ")
        Me.StringBuilder.Append(Me.IDDevise).Append(", ")
        Me.StringBuilder.Append(Me.IDNumDoc).Append(", ")
        Me.StringBuilder.Append(Me.IDSite).Append(", ")
        Me.StringBuilder.Append(Me.IDBanette).Append(", """)
        ' Text values are wrapped in double quotes after TexteSQL doubles any quote inside them.
        ' For example, a"b is written as "a""b".
        Me.StringBuilder.Append(TexteSQL(Me.Numero)).Append(""", """)
        Me.StringBuilder.Append(TexteSQL(Me.Operateur)).Append(""", ")
        Me.StringBuilder.Append("MAIL").Append(", """)
        Me.StringBuilder.Append(TexteSQL(Me.Commentaire)).Append(""", """)
        Me.StringBuilder.Append(TexteSQL(Me.RefClient)).Append(""", """)
        ' Dates are appended with Date's default ToString, which follows the current culture,
        ' inside quotes. The database has to accept that text as a date.
        Me.StringBuilder.Append(Me.DateCmd).Append(""", """)
        Me.StringBuilder.Append(Me.DateReceptionCmd).Append(""", ")
        ' Convert.ToSingle turns True into 1 and False into 0, which are the values stored in
        ' PARTIEL.
        Me.StringBuilder.Append(System.Convert.ToSingle(Me.ExpeditionPartielle)).Append(", """)
        Me.StringBuilder.Append(TexteSQL(Me.ComExpPartielle)).Append(""", ")

        ' For example, IDKIT_WorkOrder 0 is written as null and 57 is written as 57.
        Dim sIDKIT_WO As String = "null"
        If Me.IDKIT_WorkOrder > 0 Then
            sIDKIT_WO = Me.IDKIT_WorkOrder.ToString
        End If
        Me.StringBuilder.Append(sIDKIT_WO).Append(", ")

        ' The work-order test comes second, so when both flags are True the value written is 2.
        ' With neither flag set the column is null, which getInfosGeneral reads back as no flag.
        Dim sIDTYPE As String = "null"
        If Me.m_flagIntersite Then
            sIDTYPE = "1"
        End If
        If Me.m_flagWO Then
            sIDTYPE = "2"
        End If
        Me.StringBuilder.Append(sIDTYPE).Append(", ")

        Me.StringBuilder.Append(IDUser).Append(", """)
        Me.StringBuilder.Append(Date.Now).Append(""" FROM UTILISATEUR WHERE IDUTILISATEUR = ").Append(IDUser)
        Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString, -1)

        ' The INFOSCMDCLIENT row is inserted with only its keys, user and date. The billing,
        ' delivery and forwarder UPDATEs that follow match on IDCMDCLIENT and would change nothing
        ' if this row did not exist yet.
        IDInfosCmdClient = Tool.getFirstID("INFOSCMDCLIENT", "IDINFOSCMDCLIENT")
        Me.StringBuilder = New StringBuilder
        Me.StringBuilder.Append("INSERT INTO INFOSCMDCLIENT(IDINFOSCMDCLIENT, IDCMDCLIENT, [USER], DATE) VALUES(")
        Me.StringBuilder.Append(IDInfosCmdClient).Append(", ")
        Me.StringBuilder.Append(Me.IDCmdClient).Append(", ")
        Me.StringBuilder.Append(IDUser).Append(", """)
        Me.StringBuilder.Append(Date.Now).Append(""")")
        Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString, -1)

        ' A CoordFact of Nothing skips the billing columns, which then stay empty on a new row.
        If Me.CoordFact Is Nothing = False Then
            Me.StringBuilder = New StringBuilder
            Me.StringBuilder.Append("UPDATE INFOSCMDCLIENT SET ")
            Me.StringBuilder.Append("FNOMSITE = """).Append(TexteSQL(Me.CoordFact.NomSite)).Append(""", ")
            Me.StringBuilder.Append("FADRESSE1 = """).Append(TexteSQL(Me.CoordFact.Adresse1)).Append(""", ")
            Me.StringBuilder.Append("FADRESSE2 = """).Append(TexteSQL(Me.CoordFact.Adresse2)).Append(""", ")
            Me.StringBuilder.Append("FADRESSE3 = """).Append(TexteSQL(Me.CoordFact.Adresse3)).Append(""", ")
            Me.StringBuilder.Append("FZC = """).Append(TexteSQL(Me.CoordFact.ZC)).Append(""", ")
            Me.StringBuilder.Append("FVILLE = """).Append(TexteSQL(Me.CoordFact.Ville)).Append(""", ")
            Me.StringBuilder.Append("FETAT = """).Append(TexteSQL(Me.CoordFact.Etat)).Append(""", ")
            Me.StringBuilder.Append("FIDPAYS = ").Append(Me.CoordFact.IDPays).Append(", ")
            Me.StringBuilder.Append("FTEL = """).Append(TexteSQL(Me.CoordFact.Tel)).Append(""", ")
            Me.StringBuilder.Append("FFAX = """).Append(TexteSQL(Me.CoordFact.Fax)).Append(""", ")
            Me.StringBuilder.Append("FMAIL = """).Append(TexteSQL(Me.CoordFact.Mail)).Append(""", ")
            Me.StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
            Me.StringBuilder.Append("[DATE] = """).Append(Date.Now).Append(""" ")
            Me.StringBuilder.Append("WHERE IDCMDCLIENT = ").Append(Me.IDCmdClient)
            dbAccess.executeRequeteAction(Me.StringBuilder.ToString, -1)
        End If

        If Me.CoordLiv Is Nothing = False Then
            Me.StringBuilder = New StringBuilder
            Me.StringBuilder.Append("UPDATE INFOSCMDCLIENT SET ")
            Me.StringBuilder.Append("LNOMSITE = """).Append(TexteSQL(Me.CoordLiv.NomSite)).Append(""", ")
            Me.StringBuilder.Append("LADRESSE1 = """).Append(TexteSQL(Me.CoordLiv.Adresse1)).Append(""", ")
            Me.StringBuilder.Append("LADRESSE2 = """).Append(TexteSQL(Me.CoordLiv.Adresse2)).Append(""", ")
            Me.StringBuilder.Append("LADRESSE3 = """).Append(TexteSQL(Me.CoordLiv.Adresse3)).Append(""", ")
            Me.StringBuilder.Append("LZC = """).Append(TexteSQL(Me.CoordLiv.ZC)).Append(""", ")
            Me.StringBuilder.Append("LVILLE = """).Append(TexteSQL(Me.CoordLiv.Ville)).Append(""", ")
            Me.StringBuilder.Append("LETAT = """).Append(TexteSQL(Me.CoordLiv.Etat)).Append(""", ")
            Me.StringBuilder.Append("LIDPAYS = ").Append(Me.CoordLiv.IDPays).Append(", ")
            Me.StringBuilder.Append("LTEL = """).Append(TexteSQL(Me.CoordLiv.Tel)).Append(""", ")
            Me.StringBuilder.Append("LFAX = """).Append(TexteSQL(Me.CoordLiv.Fax)).Append(""", ")
            Me.StringBuilder.Append("LMAIL = """).Append(TexteSQL(Me.CoordLiv.Mail)).Append(""", ")
            Me.StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
            Me.StringBuilder.Append("[DATE] = """).Append(Date.Now).Append(""" ")
            Me.StringBuilder.Append("WHERE IDCMDCLIENT = ").Append(Me.IDCmdClient)
            dbAccess.executeRequeteAction(Me.StringBuilder.ToString, -1)
        End If

        ' Forwarder rules: 0 writes nothing, -1 clears every forwarder column and sets USER to 0,
        ' and any other ID writes the forwarder, its chosen account and its address. The last case
        ' reads Transitaire.Coord, so Coord must be set.
        If Me.Transitaire.IDTransitaire <> 0 Then
            If Me.Transitaire.IDTransitaire <> -1 Then
                Me.StringBuilder = New StringBuilder
                Me.StringBuilder.Append("UPDATE INFOSCMDCLIENT SET ")
                Me.StringBuilder.Append("IDTRANSITAIRE = ").Append(Me.Transitaire.IDTransitaire).Append(", ")
                Me.StringBuilder.Append("IDCOMPTE = ").Append(Me.Transitaire.IDCompte).Append(", ")
                Me.StringBuilder.Append("TNOMSITE = """).Append(TexteSQL(Me.Transitaire.Coord.NomSite)).Append(""", ")
                Me.StringBuilder.Append("TADRESSE1 = """).Append(TexteSQL(Me.Transitaire.Coord.Adresse1)).Append(""", ")
                Me.StringBuilder.Append("TADRESSE2 = """).Append(TexteSQL(Me.Transitaire.Coord.Adresse2)).Append(""", ")
                Me.StringBuilder.Append("TADRESSE3 = """).Append(TexteSQL(Me.Transitaire.Coord.Adresse3)).Append(""", ")
                Me.StringBuilder.Append("TZC = """).Append(TexteSQL(Me.Transitaire.Coord.ZC)).Append(""", ")
                Me.StringBuilder.Append("TVILLE = """).Append(TexteSQL(Me.Transitaire.Coord.Ville)).Append(""", ")
                Me.StringBuilder.Append("TETAT = """).Append(TexteSQL(Me.Transitaire.Coord.Etat)).Append(""", ")
                Me.StringBuilder.Append("TIDPAYS = ").Append(Me.Transitaire.Coord.IDPays).Append(", ")
                Me.StringBuilder.Append("TTEL = """).Append(TexteSQL(Me.Transitaire.Coord.Tel)).Append(""", ")
                Me.StringBuilder.Append("TFAX = """).Append(TexteSQL(Me.Transitaire.Coord.Fax)).Append(""", ")
                Me.StringBuilder.Append("TMAIL = """).Append(TexteSQL(Me.Transitaire.Coord.Mail)).Append(""", ")
                Me.StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
                Me.StringBuilder.Append("[DATE] = """).Append(Date.Now).Append(""" ")
                Me.StringBuilder.Append("WHERE IDCMDCLIENT = ").Append(Me.IDCmdClient)
                Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString, -1)

            Else

                Me.StringBuilder = New StringBuilder
                Me.StringBuilder.Append("UPDATE INFOSCMDCLIENT SET ")
                Me.StringBuilder.Append("IDTRANSITAIRE = 0, ")
                Me.StringBuilder.Append("IDCOMPTE = 0, ")
                Me.StringBuilder.Append("TNOMSITE = """", ")
                Me.StringBuilder.Append("TADRESSE1 = """", ")
                Me.StringBuilder.Append("TADRESSE2 = """", ")
                Me.StringBuilder.Append("TADRESSE3 = """", ")
                Me.StringBuilder.Append("TZC = """", ")
                Me.StringBuilder.Append("TVILLE = """", ")
                Me.StringBuilder.Append("TETAT = """", ")
                Me.StringBuilder.Append("TIDPAYS = 0, ")
                Me.StringBuilder.Append("TTEL = """", ")
                Me.StringBuilder.Append("TFAX = """", ")
                Me.StringBuilder.Append("TMAIL = """", ")
                Me.StringBuilder.Append("[USER] = 0, ")
                Me.StringBuilder.Append("[DATE] = """).Append(Date.Now).Append(""" ")
                Me.StringBuilder.Append("WHERE IDCMDCLIENT = ").Append(Me.IDCmdClient)
                Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString, -1)

            End If
        End If

        ' Gestion des contacts
        enregistreContacts(IDUser)

        ' Contacts and the sending record come after the key is known, because contact inserts use
        ' Me.IDCmdClient and the sending record takes it as an argument.
        EnregistreInfosEnvoi(Me.IDCmdClient, Me.InfosEnvoi)

        ' The new key is both returned and left in IDCmdClient, so later calls on this instance
        ' target the inserted order.
        Return Me.IDCmdClient
    End Function

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' sauvegarder les infos general d'une commande client.
    ''' </summary>
    ''' <param name="IDUser">IDUser</param>
    ''' <history>
    ''' 	Vendredi 05/09/2008	Créé
    ''' </history>
    ''' --------------------------------------------------------------------------------
    Protected Sub modifyGeneralInfos(ByVal IDUser As Integer)

        'Chargement du Numero de commande actuel
        Dim strNumDoc As String = dbAccess.executeRequeteSelectUnique("SELECT CMDCLIENT.NUMDOC FROM CMDCLIENT WHERE IDCMDCLIENT = " & Me.IDCmdClient, -1)

        'Controle si changement de numero de commande
        If StrComp(strNumDoc, Me.Numero, CompareMethod.Text) <> 0 Then
            ' on teste si c'est pas déja présent
            If DejaPresent() Then Throw New DuplicateNameException
        End If

        ' test du num document
        If Me.IDNumDoc = 0 Then

            ' This is the only place in this method that gives Tool the connection.
            ' enregistreContacts and EnregistreInfosEnvoi set it again themselves before they
            ' allocate IDs.
            Tool.setAccesBD(dbAccess)
            ' on calcule son ID
            IDNumDoc = Tool.getFirstID("NUMDOC", "IDNUMDOC")
            ' on sauvegarde le numero
            Me.StringBuilder = New StringBuilder
            Me.StringBuilder.Append("INSERT INTO NUMDOC(IDNUMDOC, IDFORMAT, LIBELLE, [USER], DATE, idsoustypedoc) VALUES(")
            Me.StringBuilder.Append(Me.IDNumDoc).Append(", ")
            Me.StringBuilder.Append(Me.IDFormat).Append(", """)
            Me.StringBuilder.Append(TexteSQL(Me.Numero)).Append(""", ")
            Me.StringBuilder.Append(IDUser).Append(", """)
            Me.StringBuilder.Append(Date.Now).Append(""", " & 2 & ")")
            dbAccess.executeRequeteAction(Me.StringBuilder.ToString, -1)

        End If

        ' The duplicate check above runs only when Numero differs from the stored NUMDOC, ignoring
        ' case. For example, a stored c-10 against C-10 counts as unchanged, so the order never
        ' trips over its own row. This UPDATE writes every general field from the instance, so the
        ' instance must hold the full current state, for example after getInfosGeneral; otherwise
        ' fields it never loaded overwrite stored values with 0 or empty text.
        Me.StringBuilder = New StringBuilder
        Me.StringBuilder.Append("UPDATE CMDCLIENT SET ")
        Me.StringBuilder.Append("IDCRITICITE = ").Append(Me.IDCriticite).Append(", ")
        Me.StringBuilder.Append("IDSTATUT = ").Append(Me.InfosStatut.IDStatut).Append(", ")
        Me.StringBuilder.Append("IDOPSTATUT = ").Append(Me.InfosStatut.IDOperateur).Append(", ")
        Me.StringBuilder.Append("IDMODEPAIEMENT = ").Append(Me.IDModePaiement).Append(", ")
        Me.StringBuilder.Append("IDDELAISPAIEMENT = ").Append(Me.IDDelaisPaiement).Append(", ")
        Me.StringBuilder.Append("IDTVA = ").Append(Me.IDTVA).Append(", ")
        Me.StringBuilder.Append("IDCLIENT = ").Append(Me.IDClient).Append(", ")
        Me.StringBuilder.Append("IDDEVISE = ").Append(Me.IDDevise).Append(", ")
        Me.StringBuilder.Append("IDNUMDOC = ").Append(Me.IDNumDoc).Append(", ")
        Me.StringBuilder.Append("IDSITE = ").Append(Me.IDSite).Append(", ")
        Me.StringBuilder.Append("IDBANETTE = ").Append(Me.IDBanette).Append(", ")
        Me.StringBuilder.Append("NUMDOC = """).Append(TexteSQL(Me.Numero)).Append(""", ")
        Me.StringBuilder.Append("OPERATEUR = """).Append(TexteSQL(Me.Operateur)).Append(""", ")
        Me.StringBuilder.Append("COMMENTAIRE = """).Append(TexteSQL(Me.Commentaire)).Append(""", ")
        Me.StringBuilder.Append("REFCLIENT = """).Append(TexteSQL(Me.RefClient)).Append(""", ")
        Me.StringBuilder.Append("DATECMD = """).Append(Me.DateCmd).Append(""", ")
        Me.StringBuilder.Append("DATERECEPTIONCMD = """).Append(Me.DateReceptionCmd).Append(""", ")
        ' This is the same encoding as on insert: True is written as 1 and False as 0.
        Me.StringBuilder.Append("PARTIEL = ").Append(System.Convert.ToSingle(Me.ExpeditionPartielle)).Append(", ")
        Me.StringBuilder.Append("COMPARTIEL = """).Append(TexteSQL(Me.ComExpPartielle)).Append(""", ")

        ' IDKIT_WorkOrder values of 0 or below become null, as in saveGeneralInfos.
        Dim sIDKIT_WO As String = "null"
        If Me.IDKIT_WorkOrder > 0 Then
            sIDKIT_WO = Me.IDKIT_WorkOrder.ToString
        End If
        Me.StringBuilder.Append("IDKIT_WorkOrder = ").Append(sIDKIT_WO).Append(", ")

        Dim sIDTYPE As String = "null"
        If Me.m_flagIntersite Then
            sIDTYPE = "1"
        End If
        If Me.m_flagWO Then
            sIDTYPE = "2"
        End If
        ' The request type uses the same encoding as saveGeneralInfos, and a True work-order flag
        ' again takes precedence with 2.
        Me.StringBuilder.Append("IDTYPEREQ = " & sIDTYPE).Append(", ")

        Me.StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        Me.StringBuilder.Append("[DATE] = """).Append(Date.Now).Append(""" ")
        Me.StringBuilder.Append("WHERE IDCMDCLIENT = ").Append(Me.IDCmdClient)
        dbAccess.executeRequeteAction(Me.StringBuilder.ToString, -1)

        ' These UPDATEs change the existing INFOSCMDCLIENT row and never create one, so they rely
        ' on saveGeneralInfos having inserted it.
        If Me.CoordFact Is Nothing = False Then
            Me.StringBuilder = New StringBuilder
            Me.StringBuilder.Append("UPDATE INFOSCMDCLIENT SET ")
            Me.StringBuilder.Append("FNOMSITE = """).Append(TexteSQL(Me.CoordFact.NomSite)).Append(""", ")
            Me.StringBuilder.Append("FADRESSE1 = """).Append(TexteSQL(Me.CoordFact.Adresse1)).Append(""", ")
            Me.StringBuilder.Append("FADRESSE2 = """).Append(TexteSQL(Me.CoordFact.Adresse2)).Append(""", ")
            Me.StringBuilder.Append("FADRESSE3 = """).Append(TexteSQL(Me.CoordFact.Adresse3)).Append(""", ")
            Me.StringBuilder.Append("FZC = """).Append(TexteSQL(Me.CoordFact.ZC)).Append(""", ")
            Me.StringBuilder.Append("FVILLE = """).Append(TexteSQL(Me.CoordFact.Ville)).Append(""", ")
            Me.StringBuilder.Append("FETAT = """).Append(TexteSQL(Me.CoordFact.Etat)).Append(""", ")
            Me.StringBuilder.Append("FIDPAYS = ").Append(Me.CoordFact.IDPays).Append(", ")
            Me.StringBuilder.Append("FTEL = """).Append(TexteSQL(Me.CoordFact.Tel)).Append(""", ")
            Me.StringBuilder.Append("FFAX = """).Append(TexteSQL(Me.CoordFact.Fax)).Append(""", ")
            Me.StringBuilder.Append("FMAIL = """).Append(TexteSQL(Me.CoordFact.Mail)).Append(""", ")
            Me.StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
            Me.StringBuilder.Append("[DATE] = """).Append(Date.Now).Append(""" ")
            Me.StringBuilder.Append("WHERE IDCMDCLIENT = ").Append(Me.IDCmdClient)
            dbAccess.executeRequeteAction(Me.StringBuilder.ToString, -1)
        End If

        If Me.CoordLiv Is Nothing = False Then
            Me.StringBuilder = New StringBuilder
            Me.StringBuilder.Append("UPDATE INFOSCMDCLIENT SET ")
            Me.StringBuilder.Append("LNOMSITE = """).Append(TexteSQL(Me.CoordLiv.NomSite)).Append(""", ")
            Me.StringBuilder.Append("LADRESSE1 = """).Append(TexteSQL(Me.CoordLiv.Adresse1)).Append(""", ")
            Me.StringBuilder.Append("LADRESSE2 = """).Append(TexteSQL(Me.CoordLiv.Adresse2)).Append(""", ")
            Me.StringBuilder.Append("LADRESSE3 = """).Append(TexteSQL(Me.CoordLiv.Adresse3)).Append(""", ")
            Me.StringBuilder.Append("LZC = """).Append(TexteSQL(Me.CoordLiv.ZC)).Append(""", ")
            Me.StringBuilder.Append("LVILLE = """).Append(TexteSQL(Me.CoordLiv.Ville)).Append(""", ")
            Me.StringBuilder.Append("LETAT = """).Append(TexteSQL(Me.CoordLiv.Etat)).Append(""", ")
            Me.StringBuilder.Append("LIDPAYS = ").Append(Me.CoordLiv.IDPays).Append(", ")
            Me.StringBuilder.Append("LTEL = """).Append(TexteSQL(Me.CoordLiv.Tel)).Append(""", ")
            Me.StringBuilder.Append("LFAX = """).Append(TexteSQL(Me.CoordLiv.Fax)).Append(""", ")
            Me.StringBuilder.Append("LMAIL = """).Append(TexteSQL(Me.CoordLiv.Mail)).Append(""", ")
            Me.StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
            Me.StringBuilder.Append("[DATE] = """).Append(Date.Now).Append(""" ")
            Me.StringBuilder.Append("WHERE IDCMDCLIENT = ").Append(Me.IDCmdClient)
            dbAccess.executeRequeteAction(Me.StringBuilder.ToString, -1)
        End If

        ' Unlike saveGeneralInfos, an IDTransitaire of 0 is not skipped here: it is written with
        ' its Coord values. Only -1 clears the forwarder columns.
        If Me.Transitaire Is Nothing = False Then
            If Me.Transitaire.IDTransitaire <> -1 Then
                Me.StringBuilder = New StringBuilder
                Me.StringBuilder.Append("UPDATE INFOSCMDCLIENT SET ")
                Me.StringBuilder.Append("IDTRANSITAIRE = ").Append(Me.Transitaire.IDTransitaire).Append(", ")
                Me.StringBuilder.Append("IDCOMPTE = ").Append(Me.Transitaire.IDCompte).Append(", ")
                Me.StringBuilder.Append("TNOMSITE = """).Append(TexteSQL(Me.Transitaire.Coord.NomSite)).Append(""", ")
                Me.StringBuilder.Append("TADRESSE1 = """).Append(TexteSQL(Me.Transitaire.Coord.Adresse1)).Append(""", ")
                Me.StringBuilder.Append("TADRESSE2 = """).Append(TexteSQL(Me.Transitaire.Coord.Adresse2)).Append(""", ")
                Me.StringBuilder.Append("TADRESSE3 = """).Append(TexteSQL(Me.Transitaire.Coord.Adresse3)).Append(""", ")
                Me.StringBuilder.Append("TZC = """).Append(TexteSQL(Me.Transitaire.Coord.ZC)).Append(""", ")
                Me.StringBuilder.Append("TVILLE = """).Append(TexteSQL(Me.Transitaire.Coord.Ville)).Append(""", ")
                Me.StringBuilder.Append("TETAT = """).Append(TexteSQL(Me.Transitaire.Coord.Etat)).Append(""", ")
                Me.StringBuilder.Append("TIDPAYS = ").Append(Me.Transitaire.Coord.IDPays).Append(", ")
                Me.StringBuilder.Append("TTEL = """).Append(TexteSQL(Me.Transitaire.Coord.Tel)).Append(""", ")
                Me.StringBuilder.Append("TFAX = """).Append(TexteSQL(Me.Transitaire.Coord.Fax)).Append(""", ")
                Me.StringBuilder.Append("TMAIL = """).Append(TexteSQL(Me.Transitaire.Coord.Mail)).Append(""", ")
                Me.StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
                Me.StringBuilder.Append("[DATE] = """).Append(Date.Now).Append(""" ")
                Me.StringBuilder.Append("WHERE IDCMDCLIENT = ").Append(Me.IDCmdClient)
                Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString, -1)

            Else
                Me.StringBuilder = New StringBuilder
                Me.StringBuilder.Append("UPDATE INFOSCMDCLIENT SET ")
                Me.StringBuilder.Append("IDTRANSITAIRE = 0, ")
                Me.StringBuilder.Append("IDCOMPTE = 0, ")
                Me.StringBuilder.Append("TNOMSITE = """", ")
                Me.StringBuilder.Append("TADRESSE1 = """", ")
                Me.StringBuilder.Append("TADRESSE2 = """", ")
                Me.StringBuilder.Append("TADRESSE3 = """", ")
                Me.StringBuilder.Append("TZC = """", ")
                Me.StringBuilder.Append("TVILLE = """", ")
                Me.StringBuilder.Append("TETAT = """", ")
                Me.StringBuilder.Append("TIDPAYS = 0, ")
                Me.StringBuilder.Append("TTEL = """", ")
                Me.StringBuilder.Append("TFAX = """", ")
                Me.StringBuilder.Append("TMAIL = """", ")
                Me.StringBuilder.Append("[USER] = 0, ")
                Me.StringBuilder.Append("[DATE] = """).Append(Date.Now).Append(""" ")
                Me.StringBuilder.Append("WHERE IDCMDCLIENT = ").Append(Me.IDCmdClient)
                Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString, -1)
            End If
        End If

        ' Gestion des contacts
        enregistreContacts(IDUser)
        ' Each call with a nonzero InfosEnvoi.IDOperateur adds a new sending row, so repeated
        ' updates add to the sending history.
        EnregistreInfosEnvoi(Me.IDCmdClient, Me.InfosEnvoi)
    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' suppression des infos générales d'une commande client
    ''' </summary>
    ''' <history>
    ''' 	Vendredi 05/09/2008	Créé
    ''' </history>
    ''' --------------------------------------------------------------------------------
    Protected Sub delGeneralInfos()
        ' Rows that depend on the order's lines are removed through subqueries on LGNCMDCLIENT,
        ' and these run first, while the line rows those subqueries read are still present.
        Me.dbAccess.executeRequeteAction("DELETE FROM COMLGNCMDCLIENT WHERE IDLGNCMDCLIENT IN (SELECT IDLGNCMDCLIENT FROM LGNCMDCLIENT WHERE IDCMDCLIENT = " & Me.IDCmdClient & ")", -1)
        Me.dbAccess.executeRequeteAction("DELETE FROM CARACTLGNCMDCLIENT WHERE IDLGNCMDCLIENT IN (SELECT IDLGNCMDCLIENT FROM LGNCMDCLIENT WHERE IDCMDCLIENT = " & Me.IDCmdClient & ")", -1)
        Me.dbAccess.executeRequeteAction("DELETE FROM FRAISLGNCMDCLIENT WHERE IDLGNCMDCLIENT IN (SELECT IDLGNCMDCLIENT FROM LGNCMDCLIENT WHERE IDCMDCLIENT = " & Me.IDCmdClient & ")", -1)
        Me.dbAccess.executeRequeteAction("DELETE FROM RESESTOCK WHERE IDLGNCMDCLIENT IN(SELECT IDLGNCMDCLIENT FROM LGNCMDCLIENT WHERE IDCMDCLIENT = " & Me.IDCmdClient & ")", -1)
        ' Then come the order's own detail tables: sending history, addresses and forwarder, and
        ' contacts.
        Me.dbAccess.executeRequeteAction("DELETE FROM INFOSENVOICMDCLIENT WHERE IDCMDCLIENT = " & Me.IDCmdClient, -1)
        Me.dbAccess.executeRequeteAction("DELETE FROM INFOSCMDCLIENT WHERE IDCMDCLIENT = " & Me.IDCmdClient, -1)
        Me.dbAccess.executeRequeteAction("DELETE FROM CONTACTCMDCLIENT WHERE IDCMDCLIENT = " & Me.IDCmdClient, -1)
        ' CMDCLIENT is removed last, after every table keyed by this order ID has been cleared.
        Me.dbAccess.executeRequeteAction("DELETE FROM CMDCLIENT WHERE IDCMDCLIENT = " & Me.IDCmdClient, -1)
    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Sauvegarde les informations de contact
    ''' </summary>
    ''' <param name="IDUser">utilisateur courant</param>
    ''' <history>
    ''' 	Mercredi 03/12/2008	Créé
    ''' </history>
    ''' --------------------------------------------------------------------------------
    Protected Sub enregistreContacts(ByVal IDUser As Integer)
        ' Nothing happens when Contact is Nothing, and contacts that exist in the database but not
        ' in the array are left untouched.
        If Contact Is Nothing = False Then
            For i As Integer = 0 To Contact.GetUpperBound(0)
                ' Each contact gets the same connection as the order before its row is written.
                Contact(i).setAccesBD(dbAccess)
                ' In Visual Basic, comparing a string with Nothing is also True for empty text, so
                ' a blank name deletes the row with that IDContact. For an element that was never
                ' saved, this targets ID 0.
                If Contact(i).Nom = Nothing Then
                    ' Contact non renseigné : on efface de la base s'il ne l'était pas
                    Me.dbAccess.executeRequeteAction("DELETE FROM CONTACTCMDCLIENT WHERE IDCONTACT = " & Contact(i).IDContact, -1)
                Else

                    ' A nonzero IDContact means the row already exists and is rewritten in place.
                    ' IDTIERS and IDCMDCLIENT are not part of this UPDATE, so they keep their
                    ' values from the insert.
                    If Contact(i).IDContact <> 0 Then
                        ' UPDATE
                        Me.StringBuilder = New StringBuilder
                        Me.StringBuilder.Append("UPDATE CONTACTCMDCLIENT SET IDPAYS = ").Append(Contact(i).IDPays).Append(", ")
                        Me.StringBuilder.Append("NOM = """).Append(TexteSQL(Contact(i).Nom)).Append(""", ")
                        Me.StringBuilder.Append("PRENOM = """).Append(TexteSQL(Contact(i).Prenom)).Append(""", ")
                        Me.StringBuilder.Append("FONCTION = """).Append(TexteSQL(Contact(i).Fonction)).Append(""", ")
                        Me.StringBuilder.Append("ADRESSE1 = """).Append(TexteSQL(Contact(i).Adresse1)).Append(""", ")
                        Me.StringBuilder.Append("ADRESSE2 = """).Append(TexteSQL(Contact(i).Adresse2)).Append(""", ")
                        Me.StringBuilder.Append("ADRESSE3 = """).Append(TexteSQL(Contact(i).Adresse3)).Append(""", ")
                        Me.StringBuilder.Append("ZC = """).Append(TexteSQL(Contact(i).ZC)).Append(""", ")
                        Me.StringBuilder.Append("VILLE = """).Append(TexteSQL(Contact(i).Ville)).Append(""", ")
                        Me.StringBuilder.Append("ETAT = """).Append(TexteSQL(Contact(i).Etat)).Append(""", ")
                        Me.StringBuilder.Append("TEL = """).Append(TexteSQL(Contact(i).Tel)).Append(""", ")
                        Me.StringBuilder.Append("DOMICILE = """).Append(TexteSQL(Contact(i).Domicile)).Append(""", ")
                        Me.StringBuilder.Append("MOBILE = """).Append(TexteSQL(Contact(i).Portable)).Append(""", ")
                        Me.StringBuilder.Append("FAX = """).Append(TexteSQL(Contact(i).Fax)).Append(""", ")
                        Me.StringBuilder.Append("MAIL = """).Append(TexteSQL(Contact(i).Mail)).Append(""", ")
                        Me.StringBuilder.Append("DEFAUT = ").Append(System.Convert.ToSingle(Contact(i).Defaut)).Append(", ")
                        Me.StringBuilder.Append("SITA = """).Append(TexteSQL(Contact(i).SITA)).Append(""", ")
                        Me.StringBuilder.Append("IDDEPARTEMENT = ").Append(Contact(i).IDDepartement).Append(", ")
                        Me.StringBuilder.Append("NOTE = """).Append(TexteSQL(Contact(i).Note)).Append(""", ")
                        Me.StringBuilder.Append("IDSITE = ").Append(Contact(i).IDSite).Append(", ")
                        Me.StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
                        Me.StringBuilder.Append("DATE = """).Append(Date.Now).Append(""" ")
                        Me.StringBuilder.Append("WHERE CONTACTCMDCLIENT.IDCONTACT = ").Append(Contact(i).IDContact)
                        Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString, -1)
                    Else
                        ' INSERT First : on reccupère l'ID avec GetFirstID
                        Tool.setAccesBD(dbAccess)
                        ' The new key is stored back into the element, so saving the same instance
                        ' again updates this row instead of inserting a second one.
                        Contact(i).IDContact = Tool.getFirstID("CONTACTCMDCLIENT", "IDCONTACT")
                        Me.StringBuilder = New StringBuilder
                        Me.StringBuilder.Append("INSERT INTO CONTACTCMDCLIENT(IDCONTACT, IDPAYS, NOM, PRENOM, FONCTION, ADRESSE1, ADRESSE2, ADRESSE3, ZC, VILLE, ETAT, TEL, DOMICILE, MOBILE, FAX, MAIL, DEFAUT, SITA, IDDEPARTEMENT, NOTE, IDCMDCLIENT, IDTIERS, IDSITE, [USER], DATE) VALUES(")
                        Me.StringBuilder.Append(Contact(i).IDContact).Append(", ")
                        Me.StringBuilder.Append(Contact(i).IDPays).Append(", """)
                        Me.StringBuilder.Append(TexteSQL(Contact(i).Nom)).Append(""", """)
                        Me.StringBuilder.Append(TexteSQL(Contact(i).Prenom)).Append(""", """)
                        Me.StringBuilder.Append(TexteSQL(Contact(i).Fonction)).Append(""", """)
                        Me.StringBuilder.Append(TexteSQL(Contact(i).Adresse1)).Append(""", """)
                        Me.StringBuilder.Append(TexteSQL(Contact(i).Adresse2)).Append(""", """)
                        Me.StringBuilder.Append(TexteSQL(Contact(i).Adresse3)).Append(""", """)
                        Me.StringBuilder.Append(TexteSQL(Contact(i).ZC)).Append(""", """)
                        Me.StringBuilder.Append(TexteSQL(Contact(i).Ville)).Append(""", """)
                        Me.StringBuilder.Append(TexteSQL(Contact(i).Etat)).Append(""", """)
                        Me.StringBuilder.Append(TexteSQL(Contact(i).Tel)).Append(""", """)
                        Me.StringBuilder.Append(TexteSQL(Contact(i).Domicile)).Append(""", """)
                        Me.StringBuilder.Append(TexteSQL(Contact(i).Portable)).Append(""", """)
                        Me.StringBuilder.Append(TexteSQL(Contact(i).Fax)).Append(""", """)
                        Me.StringBuilder.Append(TexteSQL(Contact(i).Mail)).Append(""", ")
                        Me.StringBuilder.Append(System.Convert.ToSingle(Contact(i).Defaut)).Append(", """)
                        Me.StringBuilder.Append(TexteSQL(Contact(i).SITA)).Append(""", ")
                        Me.StringBuilder.Append(Contact(i).IDDepartement).Append(", """)
                        Me.StringBuilder.Append(TexteSQL(Contact(i).Note)).Append(""", ")
                        ' The contact is tied to the current order through Me.IDCmdClient, which
                        ' must already be assigned, as it is in saveGeneralInfos.
                        Me.StringBuilder.Append(Me.IDCmdClient).Append(", ")
                        Me.StringBuilder.Append(Contact(i).IDTiers).Append(", ")
                        Me.StringBuilder.Append(Contact(i).IDSite).Append(", ")
                        Me.StringBuilder.Append(IDUser).Append(", """)
                        Me.StringBuilder.Append(Date.Now).Append(""")")
                        Me.dbAccess.executeRequeteAction(Me.StringBuilder.ToString, -1)
                    End If
                End If
            Next
        End If
    End Sub

#End Region

#Region "Attributs"

    ''' <summary>
    ''' The query has no exclusion, so a match can be any order, including this one.
    ''' modifyGeneralInfos therefore calls this only when the number has changed.
    ''' </summary>
    Private Function DejaPresent() As Boolean
        ' cette commande existe t'elle déjà
        Me.StringBuilder = New StringBuilder
        ' The number is quoted and has its quotes doubled the same way as in the save queries, so
        ' the value compared is the one that would be stored.
        Me.StringBuilder.Append("SELECT 1 FROM CMDCLIENT WHERE CMDCLIENT.NUMDOC = """).Append(TexteSQL(Me.Numero)).Append("""")
        Dim resultat As Integer
        resultat = dbAccess.executeRequeteSelectUnique(Me.StringBuilder.ToString, -1)

        ' Any nonzero result counts as an existing order with that number.
        If resultat <> 0 Then Return True

        Return False
    End Function

    ''' <summary>
    ''' Prepares a value for a SQL text literal delimited by double quotes: Nothing becomes empty
    ''' text and each embedded quote is doubled.
    ''' </summary>
    Private Function TexteSQL(ByVal valeur As String) As String
        If valeur Is Nothing Then Return ""
        Return valeur.Replace("""", """""")
    End Function

#End Region

    ''' <summary>
    ''' Appends one row to the order's sending history. It uses the order key passed as an argument,
    ''' not Me.IDCmdClient, so it can be called for any order.
    ''' </summary>
    Public Sub EnregistreInfosEnvoi(ByVal IDCMDCLIENT As Integer, ByVal InfosEnvoi As SEnvoi)
        Dim IDENVOI As Integer
        Dim METHODE As String

        ' An IDOperateur of 0 means no sending to record, and the call then writes nothing.
        If InfosEnvoi.IDOperateur <> 0 Then
            ' Maps the method to its stored code; Autre is stored as AUTR, the others under their
            ' own names.
            Select Case InfosEnvoi.Methode
                Case MethodEnvoi.Autre
                    METHODE = "AUTR"
                Case MethodEnvoi.Fax
                    METHODE = "FAX"
                Case MethodEnvoi.Mail
                    METHODE = "MAIL"
                Case MethodEnvoi.SITA
                    METHODE = "SITA"
            End Select

            Tool.setAccesBD(dbAccess)
            IDENVOI = Tool.getFirstID("INFOSENVOICMDCLIENT", "IDENVOI")

            ' NumVersion is written exactly as given, while getInfosGeneral later loads the
            ' highest stored value. DateEnvoi follows the same quoting and culture rules as the
            ' other dates, and Autre and Remarque go through TexteSQL.
            dbAccess.executeRequeteAction("INSERT INTO INFOSENVOICMDCLIENT(IDENVOI, IDCMDCLIENT, IDOPERATEUR, METHODE, AUTRE, DATEENVOI, REMARQUE, NUMVERSION) VALUES(" & IDENVOI & ", " & IDCMDCLIENT & ", " & InfosEnvoi.IDOperateur & ", """ & METHODE & """, """ & TexteSQL(InfosEnvoi.Autre) & """, """ & InfosEnvoi.DateEnvoi & """, """ & TexteSQL(InfosEnvoi.Remarque) & """, " & InfosEnvoi.NumVersion & ")", -1)

        End If

    End Sub

End Class
