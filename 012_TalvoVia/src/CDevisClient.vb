' Saves and reloads a customer quote spread over several tables: the header in DEVISCLIENT, its
' document number in NUMDOC, billing and delivery addresses in INFOSDEVISCLIENT, contacts in
' CONTACTDEVISCLIENT and send records in INFOSENVOIDEVISCLIENT. The public fields hold the quote's
' state. The save and modify routines write those fields out, and the get routines fill them back
' from query results, replacing DBNull with 0 or an empty string through Converter. Every query is
' built as text in the shared StringBuilder field and run on the dbAccess connection, with Tool
' supplying new keys from getFirstID. IDDevis links all the tables, so it must hold the right
' quote key before any routine that reads, updates or deletes the quote.
Imports System.Text

''' <summary>
''' Base class for a customer quote. Derived classes call the protected save, modify and read
''' routines and supply the quote type passed to saveGeneralInfos. The Serializable attribute lets
''' an instance be serialized with its public fields, Tool and Converter, but not the connection.
''' </summary>
<Serializable()> Public MustInherit Class CDevisClient

#Region "FIELDS"
    'Delcaration des membres publiques
    Public IDDevis As Integer
    ''' <summary>
    ''' Key of the NUMDOC row for this quote. The value 0, which the Integer takes when compared
    ''' with Nothing, means no NUMDOC row exists yet, and both save and modify then create one and
    ''' store the new key here.
    ''' </summary>
    Public IDNumDoc As Integer
    Public IDFormat As Integer
    Public IDCriticite As Integer
    Public IDDevise As Integer
    Public IDClient As Integer
    Public IDSite As Integer
    Public IDModePaiement As Integer
    Public IDDelaisPaiement As Integer
    Public IDTVA As Integer
    Public IDBanette As Integer
    Public Numero As String
    Public DateDevis As Date
    Public Operateur As String
    Public Client As String
    Public Commentaire As String
    Public RefClient As String
    Public Banette As String
    Public DescriptionBanette As String

    ''' <summary>
    ''' Contacts of the quote. When it is Nothing, EnregistreContacts does nothing. getInfosContact
    ''' replaces it with one element per row it finds.
    ''' </summary>
    Public Contact() As Third.CContact
    ''' <summary>
    ''' Delivery and billing addresses are created empty so that save and modify always find an
    ''' object. Setting either to Nothing makes those routines skip its UPDATE, which leaves the
    ''' matching columns as they were.
    ''' </summary>
    Public CoordLiv As New Third.CCoordonnees
    Public CoordFact As New Third.CCoordonnees
    ''' <summary>
    ''' Structure copied by value. The read and write routines use its IDStatut and IDOperateur for
    ''' the DEVISCLIENT columns IDSTATUT and IDOPSTATUT.
    ''' </summary>
    Public InfosStatut As New SStatut
    ''' <summary>
    ''' A send record is written only when its IDOperateur is non-zero. getInfosGeneral fills just
    ''' its NumVersion.
    ''' </summary>
    Public InfosEnvoi As New SEnvoi
    ''' <summary>
    ''' Written to EXPIRYDATE on both insert and update. On reading, it is taken from the row
    ''' without any DBNull default.
    ''' </summary>
    Public m_ExpiryDate As Date
    'Déclaration des membres protégés
    <NonSerialized()> Protected dbAccess As New AMS_DBTools.CDBAccess
    ''' <summary>
    ''' Shared scratch buffer. Each routine assigns a new instance before building its query, and
    ''' nested calls overwrite it. For this reason, callers finish running their own queries before
    ''' they call EnregistreContacts or EnregistreInfosEnvoi.
    ''' </summary>
    Protected StringBuilder As StringBuilder
    ''' <summary>
    ''' Gets the current connection through setAccesBD before each getFirstID or CreerRequeteFiltre
    ''' call, so that key lookups and filtered queries use the same dbAccess as the writes.
    ''' </summary>
    Protected Tool As New CTools
    Protected Converter As New CConvert
#End Region

#Region "METHODES PRIVEES"
    ''' <summary>indique si le devis existe</summary>
    ''' <returns>True si le devis existe</returns>
    ''' <remarks></remarks>
    Private Function DejaPresent() As Boolean
        ' Checks DEVISCLIENT.NUMDOC against the current Numero, so it must be called after Numero
        ' is set. The query returns 1 when a row matches, and the result is read into an Integer.
        Dim NbrDevis As Integer

        'Construction de la requete
        StringBuilder = New System.Text.StringBuilder()

        StringBuilder.Append("SELECT 1 ")
        StringBuilder.Append("FROM DEVISCLIENT ")
        ' The number is placed between double quotes in the SQL text after passing through qt.
        StringBuilder.Append("WHERE DEVISCLIENT.NUMDOC = """).Append(qt(Numero)).Append("""")

        NbrDevis = dbAccess.executeRequeteSelectUnique(StringBuilder.ToString)

        ' Comparing an Integer with Nothing compares it with 0. Any non-zero result therefore
        ' counts as a match, and an empty or zero result counts as no match.
        Return (NbrDevis <> Nothing)
    End Function
#End Region

#Region "METHODES PROTEGEES"
    ''' <summary>Enregistre les infos principales du formulaire Devis</summary>
    ''' <remarks></remarks>
    Protected Sub saveGeneralInfos(ByVal IDUser As Integer, ByVal IDType As Integer)
        ' Inserts a new quote in a fixed order: NUMDOC if needed, then the DEVISCLIENT header,
        ' then an empty INFOSDEVISCLIENT row, then its billing and delivery columns, then contacts
        ' and the send record. Each later step uses the IDDevis assigned at the start.
        Dim IDInfosDevis As Integer

        ' The duplicate check runs before any key is taken or any row is written. A quote number
        ' already present in DEVISCLIENT raises DuplicateNameException and nothing is saved.
        If (DejaPresent) Then Throw New DuplicateNameException 'Un devis possède déja ce numéro, en BD

        ' IDDevis is replaced with a fresh key here. Any value the caller put in IDDevis is
        ' ignored on insert.
        Tool.setAccesBD(dbAccess)
        'Recuperation du nouvel identifiant d’une devis
        IDDevis = Tool.getFirstID("DEVISCLIENT", "IDDEVISCLIENT")
        'Construction de la requete d'enregistrement des infos principales du Devis certif
        'si Le N° de Doc du devis n'est pas encore enregistré dans la base on le rentre dans la table NUMDOC
        If IDNumDoc = Nothing Then
            ' The document number gets its own NUMDOC row only when the quote has none yet. The
            ' new key is kept in IDNumDoc, so that the header insert below and any later modify
            ' reuse it instead of creating another row.
            IDNumDoc = Tool.getFirstID("NUMDOC", "IDNUMDOC")

            StringBuilder = New StringBuilder
            StringBuilder.Append("INSERT INTO NUMDOC(IDNUMDOC, IDFORMAT, LIBELLE, [USER], DATE, idsoustypedoc) VALUES(")
            StringBuilder.Append(IDNumDoc).Append(", ")
            StringBuilder.Append(IDFormat).Append(", """)
            StringBuilder.Append(qt(Numero)).Append(""", ")
            StringBuilder.Append(IDUser).Append(", """)
            ' The closing text writes the current date in quotes and then a literal 1 for
            ' idsoustypedoc. Each NUMDOC row created here therefore has sub-type 1.
            StringBuilder.Append(Date.Now).Append(""", " & 1 & ")")

            dbAccess.executeRequeteAction(StringBuilder.ToString)
        End If

        ' INSERT ... SELECT instead of VALUES: the constant values are selected from UTILISATEUR
        ' filtered on IDUser. The header row is written only when that user row exists, and the
        ' SELECT then returns one row per match.
        StringBuilder = New System.Text.StringBuilder()
        'dans cette requête on ajoute @ champs IDbanette , et on ajoute es valeures banette est ID banette
        StringBuilder.Append("INSERT INTO DEVISCLIENT(IDDEVISCLIENT, IDTYPE, IDSTATUT, IDOPSTATUT, IDCRITICITE, IDMODEPAIEMENT, IDDELAISPAIEMENT, IDTVA, IDCLIENT, IDDEVISE, IDNUMDOC, IDSITE, IDBANETTE, NUMDOC, OPERATEUR, MAILOPERATEUR, COMMENTAIRE, REFCLIENT, DATEDEVIS, EXPIRYDATE, [USER], DATE) SELECT ")
        StringBuilder.Append(IDDevis).Append(", ")
        StringBuilder.Append(IDType).Append(", ")
        StringBuilder.Append(InfosStatut.IDStatut).Append(", ")
        StringBuilder.Append(InfosStatut.IDOperateur).Append(", ")
        StringBuilder.Append(IDCriticite).Append(", ")
        StringBuilder.Append(IDModePaiement).Append(", ")
        StringBuilder.Append(IDDelaisPaiement).Append(", ")
        StringBuilder.Append(IDTVA).Append(", ")
        StringBuilder.Append(IDClient).Append(", ")
        StringBuilder.Append(IDDevise).Append(", ")
        StringBuilder.Append(IDNumDoc).Append(", ")
        StringBuilder.Append(IDSite).Append(", ")
        StringBuilder.Append(IDBanette).Append(", """)
        StringBuilder.Append(qt(Numero)).Append(""", """)
        StringBuilder.Append(qt(Operateur)).Append(""", ")
        ' MAIL is written without quotes, so the database reads it as a column of the UTILISATEUR
        ' row being selected. MAILOPERATEUR then takes the saving user's mail, not the literal
        ' word.
        StringBuilder.Append("MAIL").Append(", """)
        StringBuilder.Append(qt(Commentaire)).Append(""", """)
        StringBuilder.Append(qt(RefClient)).Append(""", """)
        StringBuilder.Append(DateDevis).Append(""", """)
        ' Dates are appended through their default string form in the current culture and placed
        ' in double quotes. The database must therefore accept that format.
        StringBuilder.Append(m_ExpiryDate).Append(""",")
        StringBuilder.Append(IDUser).Append(", """)
        StringBuilder.Append(Date.Now).Append(""" FROM UTILISATEUR WHERE IDUTILISATEUR = ").Append(IDUser)

        dbAccess.executeRequeteAction(StringBuilder.ToString)

        'enregistrement des infos de facturation et livraison
        IDInfosDevis = Tool.getFirstID("INFOSDEVISCLIENT", "IDINFOSDEVISCLIENT")
        ' The INFOSDEVISCLIENT row is inserted with only its keys and audit columns. The two
        ' UPDATEs below fill the F and L address columns by IDDEVISCLIENT and would change nothing
        ' without this row.
        StringBuilder = New System.Text.StringBuilder()

        StringBuilder.Append("INSERT INTO INFOSDEVISCLIENT(IDINFOSDEVISCLIENT, IDDEVISCLIENT, [USER], DATE) VALUES(")
        StringBuilder.Append(IDInfosDevis).Append(", ")
        StringBuilder.Append(IDDevis).Append(", ")
        StringBuilder.Append(IDUser).Append(", """)
        StringBuilder.Append(Date.Now).Append(""")")

        dbAccess.executeRequeteAction(StringBuilder.ToString)

        ' Billing columns carry the F prefix and delivery columns the L prefix in the same table.
        ' getInfosCoord relies on this when it builds column names from its TypeCoord argument.
        If Not CoordFact Is Nothing Then
            StringBuilder = New System.Text.StringBuilder()

            StringBuilder.Append("UPDATE INFOSDEVISCLIENT SET ")
            StringBuilder.Append("FNOMSITE = """).Append(qt(CoordFact.NomSite)).Append(""", ")
            StringBuilder.Append("FADRESSE1 = """).Append(qt(CoordFact.Adresse1)).Append(""", ")
            StringBuilder.Append("FADRESSE2 = """).Append(qt(CoordFact.Adresse2)).Append(""", ")
            StringBuilder.Append("FADRESSE3 = """).Append(qt(CoordFact.Adresse3)).Append(""", ")
            StringBuilder.Append("FZC = """).Append(qt(CoordFact.ZC)).Append(""", ")
            StringBuilder.Append("FVILLE = """).Append(qt(CoordFact.Ville)).Append(""", ")
            StringBuilder.Append("FETAT = """).Append(qt(CoordFact.Etat)).Append(""", ")
            StringBuilder.Append("FIDPAYS = ").Append(CoordFact.IDPays).Append(", ")
            StringBuilder.Append("FTEL = """).Append(qt(CoordFact.Tel)).Append(""", ")
            StringBuilder.Append("FFAX = """).Append(qt(CoordFact.Fax)).Append(""", ")
            StringBuilder.Append("FMAIL = """).Append(qt(CoordFact.Mail)).Append(""", ")
            StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
            StringBuilder.Append("[DATE] = """).Append(Date.Now).Append(""" ")
            StringBuilder.Append("WHERE IDDEVISCLIENT = ").Append(IDDevis)

            dbAccess.executeRequeteAction(StringBuilder.ToString)
        End If

        If Not CoordLiv Is Nothing Then
            StringBuilder = New System.Text.StringBuilder()

            StringBuilder.Append("UPDATE INFOSDEVISCLIENT SET ")
            StringBuilder.Append("LNOMSITE = """).Append(qt(CoordLiv.NomSite)).Append(""", ")
            StringBuilder.Append("LADRESSE1 = """).Append(qt(CoordLiv.Adresse1)).Append(""", ")
            StringBuilder.Append("LADRESSE2 = """).Append(qt(CoordLiv.Adresse2)).Append(""", ")
            StringBuilder.Append("LADRESSE3 = """).Append(qt(CoordLiv.Adresse3)).Append(""", ")
            StringBuilder.Append("LZC = """).Append(qt(CoordLiv.ZC)).Append(""", ")
            StringBuilder.Append("LVILLE = """).Append(qt(CoordLiv.Ville)).Append(""", ")
            StringBuilder.Append("LETAT = """).Append(qt(CoordLiv.Etat)).Append(""", ")
            StringBuilder.Append("LIDPAYS = ").Append(CoordLiv.IDPays).Append(", ")
            StringBuilder.Append("LTEL = """).Append(qt(CoordLiv.Tel)).Append(""", ")
            StringBuilder.Append("LFAX = """).Append(qt(CoordLiv.Fax)).Append(""", ")
            StringBuilder.Append("LMAIL = """).Append(qt(CoordLiv.Mail)).Append(""", ")
            StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
            StringBuilder.Append("[DATE] = """).Append(Date.Now).Append(""" ")
            StringBuilder.Append("WHERE IDDEVISCLIENT = ").Append(IDDevis)

            dbAccess.executeRequeteAction(StringBuilder.ToString)
        End If

        ' Contacts and the send record come last because both need the final IDDevis. They also
        ' reuse the shared StringBuilder after this routine has finished with it.
        EnregistreContacts(IDUser)
        EnregistreInfosEnvoi(InfosEnvoi, IDDevis)
    End Sub

    ''' <summary>Modifie les infos principales du formulaire Devis</summary>
    ''' <remarks></remarks>
    Protected Sub modifyGeneralInfos(ByVal IDUser As Integer)
        ' Updates an existing quote in place, using the current IDDevis as the key. Unlike
        ' saveGeneralInfos, it runs no duplicate check on Numero and inserts no INFOSDEVISCLIENT
        ' row, so the address UPDATEs only take effect if the quote was first saved by
        ' saveGeneralInfos.
        If IDNumDoc = Nothing Then
            ' The connection is passed to Tool only on this branch. EnregistreContacts passes it
            ' again itself before it asks for a new contact key.
            Tool.setAccesBD(dbAccess)
            IDNumDoc = Tool.getFirstID("NUMDOC", "IDNUMDOC")

            StringBuilder = New StringBuilder
            StringBuilder.Append("INSERT INTO NUMDOC(IDNUMDOC, IDFORMAT, LIBELLE, [USER], DATE, idsoustypedoc) VALUES(")
            StringBuilder.Append(IDNumDoc).Append(", ")
            StringBuilder.Append(IDFormat).Append(", """)
            StringBuilder.Append(qt(Numero)).Append(""", ")
            StringBuilder.Append(IDUser).Append(", """)
            StringBuilder.Append(Date.Now).Append(""", " & 1 & ")")

            dbAccess.executeRequeteAction(StringBuilder.ToString)
        End If

        'Construction de la requete de modification des infos principales du Devis certif
        StringBuilder = New System.Text.StringBuilder()

        ' IDTYPE and MAILOPERATEUR are not in this SET list, so their values from the first save
        ' are kept.
        StringBuilder.Append("UPDATE DEVISCLIENT SET ")
        StringBuilder.Append("IDCRITICITE = ").Append(IDCriticite).Append(", ")
        StringBuilder.Append("IDSTATUT = ").Append(InfosStatut.IDStatut).Append(", ")
        StringBuilder.Append("IDOPSTATUT = ").Append(InfosStatut.IDOperateur).Append(", ")
        StringBuilder.Append("IDMODEPAIEMENT = ").Append(IDModePaiement).Append(", ")
        StringBuilder.Append("IDDELAISPAIEMENT = ").Append(IDDelaisPaiement).Append(", ")
        StringBuilder.Append("IDTVA = ").Append(IDTVA).Append(", ")
        StringBuilder.Append("IDCLIENT = ").Append(IDClient).Append(", ")
        StringBuilder.Append("IDDEVISE = ").Append(IDDevise).Append(", ")
        StringBuilder.Append("IDNUMDOC = ").Append(IDNumDoc).Append(", ")
        StringBuilder.Append("IDSITE = ").Append(IDSite).Append(", ")
        StringBuilder.Append("IDBANETTE = ").Append(IDBanette).Append(", ")
        StringBuilder.Append("NUMDOC = """).Append(qt(Numero)).Append(""", ")
        StringBuilder.Append("OPERATEUR = """).Append(qt(Operateur)).Append(""", ")
        StringBuilder.Append("COMMENTAIRE = """).Append(qt(Commentaire)).Append(""", ")
        StringBuilder.Append("REFCLIENT = """).Append(qt(RefClient)).Append(""", ")
        StringBuilder.Append("DATEDEVIS = """).Append(DateDevis).Append(""", ")
        StringBuilder.Append("EXPIRYDATE = """).Append(m_ExpiryDate).Append(""", ")
        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
        StringBuilder.Append("[DATE] = """).Append(Date.Now).Append(""" ")
        StringBuilder.Append("WHERE IDDEVISCLIENT = ").Append(IDDevis)

        dbAccess.executeRequeteAction(StringBuilder.ToString)

        'enregistrement des infos de facturation et livraison
        If Not CoordFact Is Nothing Then
            ' Uses the same F and L column layout as saveGeneralInfos. Setting CoordFact or
            ' CoordLiv to Nothing before calling leaves the stored address unchanged.
            StringBuilder = New System.Text.StringBuilder()

            StringBuilder.Append("UPDATE INFOSDEVISCLIENT SET ")
            StringBuilder.Append("FNOMSITE = """).Append(qt(CoordFact.NomSite)).Append(""", ")
            StringBuilder.Append("FADRESSE1 = """).Append(qt(CoordFact.Adresse1)).Append(""", ")
            StringBuilder.Append("FADRESSE2 = """).Append(qt(CoordFact.Adresse2)).Append(""", ")
            StringBuilder.Append("FADRESSE3 = """).Append(qt(CoordFact.Adresse3)).Append(""", ")
            StringBuilder.Append("FZC = """).Append(qt(CoordFact.ZC)).Append(""", ")
            StringBuilder.Append("FVILLE = """).Append(qt(CoordFact.Ville)).Append(""", ")
            StringBuilder.Append("FETAT = """).Append(qt(CoordFact.Etat)).Append(""", ")
            StringBuilder.Append("FIDPAYS = ").Append(CoordFact.IDPays).Append(", ")
            StringBuilder.Append("FTEL = """).Append(qt(CoordFact.Tel)).Append(""", ")
            StringBuilder.Append("FFAX = """).Append(qt(CoordFact.Fax)).Append(""", ")
            StringBuilder.Append("FMAIL = """).Append(qt(CoordFact.Mail)).Append(""", ")
            StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
            StringBuilder.Append("[DATE] = """).Append(Date.Now).Append(""" ")
            StringBuilder.Append("WHERE IDDEVISCLIENT = ").Append(IDDevis)

            dbAccess.executeRequeteAction(StringBuilder.ToString)
        End If

        If Not CoordLiv Is Nothing Then
            StringBuilder = New System.Text.StringBuilder()

            StringBuilder.Append("UPDATE INFOSDEVISCLIENT SET ")
            StringBuilder.Append("LNOMSITE = """).Append(qt(CoordLiv.NomSite)).Append(""", ")
            StringBuilder.Append("LADRESSE1 = """).Append(qt(CoordLiv.Adresse1)).Append(""", ")
            StringBuilder.Append("LADRESSE2 = """).Append(qt(CoordLiv.Adresse2)).Append(""", ")
            StringBuilder.Append("LADRESSE3 = """).Append(qt(CoordLiv.Adresse3)).Append(""", ")
            StringBuilder.Append("LZC = """).Append(qt(CoordLiv.ZC)).Append(""", ")
            StringBuilder.Append("LVILLE = """).Append(qt(CoordLiv.Ville)).Append(""", ")
            StringBuilder.Append("LETAT = """).Append(qt(CoordLiv.Etat)).Append(""", ")
            StringBuilder.Append("LIDPAYS = ").Append(CoordLiv.IDPays).Append(", ")
            StringBuilder.Append("LTEL = """).Append(qt(CoordLiv.Tel)).Append(""", ")
            StringBuilder.Append("LFAX = """).Append(qt(CoordLiv.Fax)).Append(""", ")
            StringBuilder.Append("LMAIL = """).Append(qt(CoordLiv.Mail)).Append(""", ")
            StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
            StringBuilder.Append("[DATE] = """).Append(Date.Now).Append(""" ")
            StringBuilder.Append("WHERE IDDEVISCLIENT = ").Append(IDDevis)

            dbAccess.executeRequeteAction(StringBuilder.ToString)
        End If

        ' Contacts are processed one element at a time, so deletions, updates and inserts happen
        ' in a single pass over the array.
        EnregistreContacts(IDUser)
        EnregistreInfosEnvoi(InfosEnvoi, IDDevis)
    End Sub

    ''' <summary>Efface les infos principales du formulaire Devis</summary>
    ''' <remarks></remarks>
    Protected Sub delGeneralInfos()
        'suppression des etiquettes des lignes
        dbAccess.executeRequeteAction("DELETE FROM COMLGNDEVISCLIENT WHERE IDLGNDEVISCLIENT IN (SELECT IDLGNDEVISCLIENT FROM LGNDEVISCLIENT WHERE IDDEVISCLIENT = " & IDDevis & ")")
        'Suppression des lignes carac
        dbAccess.executeRequeteAction("DELETE FROM CARACTLGNDEVISCLIENT WHERE IDLGNDEVISCLIENT IN (SELECT IDLGNDEVISCLIENT FROM LGNDEVISCLIENT WHERE IDDEVISCLIENT = " & IDDevis & ")")
        'suppressions des frais associés aux lignes
        dbAccess.executeRequeteAction("DELETE FROM FRAISLGNDEVISCLIENT WHERE IDLGNDEVISCLIENT IN (SELECT IDLGNDEVISCLIENT FROM LGNDEVISCLIENT WHERE IDDEVISCLIENT = " & IDDevis & ")")
        'Suppression des lignes
        dbAccess.executeRequeteAction("DELETE FROM LGNDEVISCLIENT WHERE IDDEVISCLIENT = " & IDDevis)
        'suppression des informations d'envoi du devis
        dbAccess.executeRequeteAction("DELETE FROM INFOSENVOIDEVISCLIENT WHERE IDDEVISCLIENT = " & IDDevis)
        'Suppression des infos de livraison et facturation
        dbAccess.executeRequeteAction("DELETE FROM INFOSDEVISCLIENT WHERE IDDEVISCLIENT = " & IDDevis)
        'Suppression des contacts
        dbAccess.executeRequeteAction("DELETE FROM CONTACTDEVISCLIENT WHERE IDDEVISCLIENT = " & IDDevis)
        'Suppression des infos principales du devis
        dbAccess.executeRequeteAction("DELETE FROM DEVISCLIENT WHERE IDDEVISCLIENT = " & IDDevis)
    End Sub

    ''' <summary>Enregistre les contacts associés au devis certif</summary>
    ''' <param name="IDUser">Identifiant de l'opérateur</param>
    ''' <remarks></remarks>
    Protected Sub EnregistreContacts(ByVal IDUser As Integer)
        ' Saves each element of Contact with one of three actions. An empty name deletes the row,
        ' a non-zero IDContact updates it, and a zero IDContact inserts a new row linked to
        ' IDDevis.
        Dim icontact As Integer

        ' A Contact array of Nothing means no contact work at all. Rows already in the database
        ' are left alone in that case.
        If Not Contact Is Nothing Then
            ' GetUpperBound(0) is the last index. For example, three contacts give indices 0 to 2.
            For icontact = 0 To Contact.GetUpperBound(0)
                ' Each contact receives the quote's connection. The loop itself only uses that
                ' object's fields.
                Contact(icontact).setAccesBD(dbAccess)

                'Si le nom du contact a été effacé => suppression du contact en bd
                If Contact(icontact).Nom = Nothing Then
                    ' A Nothing or empty Nom satisfies this test because VB compares Nothing and
                    ' an empty string as equal. The element stays in the array after its row is
                    ' deleted.
                    dbAccess.executeRequeteAction("DELETE FROM CONTACTDEVISCLIENT WHERE IDCONTACT = " & Contact(icontact).IDContact)
                Else    'Sinon
                    ' IDContact compared with Nothing means IDContact not equal to 0. A contact
                    ' loaded by getInfosContact therefore takes the update branch.
                    If Contact(icontact).IDContact <> Nothing Then    'Le contact est déjà présent en bd => on le modifie
                        StringBuilder = New System.Text.StringBuilder()

                        StringBuilder.Append("UPDATE CONTACTDEVISCLIENT SET ")
                        StringBuilder.Append("IDPAYS = ").Append(Contact(icontact).IDPays).Append(", ")
                        StringBuilder.Append("NOM = """).Append(qt(Contact(icontact).Nom)).Append(""", ")
                        StringBuilder.Append("PRENOM = """).Append(qt(Contact(icontact).Prenom)).Append(""", ")
                        StringBuilder.Append("FONCTION = """).Append(qt(Contact(icontact).Fonction)).Append(""", ")
                        StringBuilder.Append("ADRESSE1 = """).Append(qt(Contact(icontact).Adresse1)).Append(""", ")
                        StringBuilder.Append("ADRESSE2 = """).Append(qt(Contact(icontact).Adresse2)).Append(""", ")
                        StringBuilder.Append("ADRESSE3 = """).Append(qt(Contact(icontact).Adresse3)).Append(""", ")
                        StringBuilder.Append("ZC = """).Append(qt(Contact(icontact).ZC)).Append(""", ")
                        StringBuilder.Append("VILLE = """).Append(qt(Contact(icontact).Ville)).Append(""", ")
                        StringBuilder.Append("ETAT = """).Append(qt(Contact(icontact).Etat)).Append(""", ")
                        StringBuilder.Append("TEL = """).Append(qt(Contact(icontact).Tel)).Append(""", ")
                        StringBuilder.Append("DOMICILE = """).Append(qt(Contact(icontact).Domicile)).Append(""", ")
                        StringBuilder.Append("MOBILE = """).Append(qt(Contact(icontact).Portable)).Append(""", ")
                        StringBuilder.Append("FAX = """).Append(qt(Contact(icontact).Fax)).Append(""", ")
                        StringBuilder.Append("MAIL = """).Append(qt(Contact(icontact).Mail)).Append(""", ")
                        ' Convert.ToSingle turns the default flag into a number for the SQL text.
                        ' For example, a Boolean True becomes 1 and False becomes 0.
                        StringBuilder.Append("DEFAUT = ").Append(Convert.ToSingle(Contact(icontact).Defaut)).Append(", ")
                        StringBuilder.Append("SITA = """).Append(qt(Contact(icontact).SITA)).Append(""", ")
                        StringBuilder.Append("IDDEPARTEMENT = ").Append(Contact(icontact).IDDepartement).Append(", ")
                        StringBuilder.Append("NOTE = """).Append(qt(Contact(icontact).Note)).Append(""", ")
                        StringBuilder.Append("IDSITE = ").Append(Contact(icontact).IDSite).Append(", ")
                        StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
                        StringBuilder.Append("DATE = """).Append(Date.Now).Append(""" ")
                        StringBuilder.Append("WHERE CONTACTDEVISCLIENT.IDCONTACT = ").Append(Contact(icontact).IDContact)

                        dbAccess.executeRequeteAction(StringBuilder.ToString)
                    Else    'Sinon le contact n'est pas présent:  il faut l'enregistrer
                        Tool.setAccesBD(dbAccess)
                        ' The new key is written back into the array element. A second save of the
                        ' same object then updates this contact instead of inserting it again.
                        Contact(icontact).IDContact = Tool.getFirstID("CONTACTDEVISCLIENT", "IDCONTACT")

                        StringBuilder = New System.Text.StringBuilder()

                        StringBuilder.Append("INSERT INTO CONTACTDEVISCLIENT(IDCONTACT, IDPAYS, NOM, PRENOM, FONCTION, ADRESSE1, ADRESSE2, ADRESSE3, ZC, VILLE, ETAT, TEL, DOMICILE, MOBILE, FAX, MAIL, DEFAUT, SITA, IDDEPARTEMENT, NOTE, IDDEVISCLIENT, IDTIERS, IDSITE, [USER], DATE) VALUES(")
                        StringBuilder.Append(Contact(icontact).IDContact).Append(", ")
                        StringBuilder.Append(Contact(icontact).IDPays).Append(", """)
                        StringBuilder.Append(qt(Contact(icontact).Nom)).Append(""", """)
                        StringBuilder.Append(qt(Contact(icontact).Prenom)).Append(""", """)
                        StringBuilder.Append(qt(Contact(icontact).Fonction)).Append(""", """)
                        StringBuilder.Append(qt(Contact(icontact).Adresse1)).Append(""", """)
                        StringBuilder.Append(qt(Contact(icontact).Adresse2)).Append(""", """)
                        StringBuilder.Append(qt(Contact(icontact).Adresse3)).Append(""", """)
                        StringBuilder.Append(qt(Contact(icontact).ZC)).Append(""", """)
                        StringBuilder.Append(qt(Contact(icontact).Ville)).Append(""", """)
                        StringBuilder.Append(qt(Contact(icontact).Etat)).Append(""", """)
                        StringBuilder.Append(qt(Contact(icontact).Tel)).Append(""", """)
                        StringBuilder.Append(qt(Contact(icontact).Domicile)).Append(""", """)
                        StringBuilder.Append(qt(Contact(icontact).Portable)).Append(""", """)
                        StringBuilder.Append(qt(Contact(icontact).Fax)).Append(""", """)
                        StringBuilder.Append(qt(Contact(icontact).Mail)).Append(""", ")
                        StringBuilder.Append(Convert.ToSingle(Contact(icontact).Defaut)).Append(", """)
                        StringBuilder.Append(qt(Contact(icontact).SITA)).Append(""", ")
                        StringBuilder.Append(Contact(icontact).IDDepartement).Append(", """)
                        StringBuilder.Append(qt(Contact(icontact).Note)).Append(""", ")
                        ' The contact is linked to the current quote through IDDevis. It also
                        ' keeps the IDTiers and IDSite carried by the contact object.
                        StringBuilder.Append(IDDevis).Append(", ")
                        StringBuilder.Append(Contact(icontact).IDTiers).Append(", ")
                        StringBuilder.Append(Contact(icontact).IDSite).Append(", ")
                        StringBuilder.Append(IDUser).Append(", """)
                        StringBuilder.Append(Date.Now).Append(""")")

                        dbAccess.executeRequeteAction(StringBuilder.ToString)
                    End If
                End If
            Next icontact
        End If
    End Sub

    ''' <summary>enregistre les infos d'envoi des devis</summary>
    ''' <param name="InfosEnvoi">Informations sur Envoi du devis</param>
    ''' <param name="IDdevis">Identifiant du devis certification</param>
    ''' <remarks></remarks>
    Public Sub EnregistreInfosEnvoi(ByVal InfosEnvoi As SEnvoi, ByVal IDdevis As Integer)
        ' Public and driven by its parameters rather than by the fields, so a caller can record a
        ' send for any quote key. A zero IDOperateur means the quote has not been sent, and
        ' nothing is written.
        Dim IDEnvoi As Integer
        ' Starts as Nothing and is set only for the four MethodEnvoi values. A value outside the
        ' enum leaves it Nothing, and the string concatenation then writes an empty METHODE.
        Dim MethodeEnvoi As String = Nothing

        'si le devis a été envoyé
        If InfosEnvoi.IDOperateur <> 0 Then
            'Récuperation du nom de la méthode d'envoi
            Select Case InfosEnvoi.Methode
                ' Maps the enum to the codes stored in METHODE. For example, MethodEnvoi.Mail,
                ' numeric value 1, is stored as MAIL, while Autre is stored as AUTR.
                Case MethodEnvoi.Autre
                    MethodeEnvoi = "AUTR"
                Case MethodEnvoi.Fax
                    MethodeEnvoi = "FAX"
                Case MethodEnvoi.Mail
                    MethodeEnvoi = "MAIL"
                Case MethodEnvoi.SITA
                    MethodeEnvoi = "SITA"
            End Select

            'Recuperation du nouvel identifiant d’un infoenvoi
            Tool.setAccesBD(dbAccess)
            ' Each call inserts a new row with a fresh IDENVOI, and nothing is ever updated.
            ' Repeated sends therefore build a history, which getSentInfos lists and
            ' getInfosGeneral reads for its highest NUMVERSION.
            IDEnvoi = Tool.getFirstID("INFOSENVOIDEVISCLIENT", "IDENVOI")
            'Enregsitre l'informations sur l'envoi
            dbAccess.executeRequeteAction("INSERT INTO INFOSENVOIDEVISCLIENT(IDENVOI, IDDEVISCLIENT, IDOPERATEUR, METHODE, AUTRE, DATEENVOI, REMARQUE, NUMVERSION) VALUES(" & IDEnvoi & ", " & IDdevis & ", " & InfosEnvoi.IDOperateur & ", """ & MethodeEnvoi & """, """ & qt(InfosEnvoi.Autre) & """, """ & InfosEnvoi.DateEnvoi & """, """ & qt(InfosEnvoi.Remarque) & """, " & InfosEnvoi.NumVersion & ")")
        End If
    End Sub

    ''' <summary>
    ''' Declared as a class, so the InfosEnvoi field and the parameter of EnregistreInfosEnvoi share
    ''' one object. Changing its members through either of them changes the same record.
    ''' </summary>
    <Serializable()> Public Class SEnvoi
        Public Remarque As String
        Public NumVersion As Integer
        Public IDOperateur As Integer
        Public Methode As MethodEnvoi
        Public Autre As String
        Public DateEnvoi As Date
    End Class

    ''' <summary>
    ''' Serializable value type that groups a line key, its index and seven Boolean flags.
    ''' </summary>
    <Serializable()> Public Structure InfoslignePN
        Public IDLGN As Integer
        Public INDEXLIGNE As Integer
        Public ImpressionCertification As Boolean
        Public ImpressionKit As Boolean
        Public ImpressionEffectivity As Boolean
        Public ImpressionCharacteristic As Boolean
        Public ImpressionTypeAlternate As Boolean
        Public ImpressionHazMaterial As Boolean
        Public ImpressionOtherData As Boolean
    End Structure

    ''' <summary>
    ''' The numeric values are not stored. EnregistreInfosEnvoi turns each one into a text code
    ''' before writing.
    ''' </summary>
    Public Enum MethodEnvoi As Integer
        Fax = 0
        Mail = 1
        SITA = 2
        Autre = 3
    End Enum

    ''' <summary>
    ''' Value type: copying InfosStatut out to a variable and changing the copy would leave the
    ''' field unchanged. Members must be assigned through the field, as getInfosGeneral does.
    ''' </summary>
    <Serializable()> Public Structure SStatut
        Public IDStatut As Integer
        Public IDOperateur As Integer
        Public Operateur As String
    End Structure
#End Region

#Region "METHODES PUBLIQUES"
    ''' <summary>Modifie la connexion à la BD</summary>
    ''' <remarks></remarks>
    Public Sub setAccesBD(ByVal dbAccess As AMS_DBTools.CDBAccess)
        ' dbAccess is marked NonSerialized, and deserialization runs no field initializers. A
        ' deserialized instance therefore needs this call before any routine that touches the
        ' database.
        Me.dbAccess = dbAccess
    End Sub

    ''' <summary>Récupère les contacts associés au devis</summary>
    ''' <param name="Spread">Nom de la source graphique Spread associé à la recherche</param>
    ''' <param name="IDUser">Identifiant de l'opérateur</param>
    ''' <remarks></remarks>
    Public Sub getInfosContact(ByVal Spread As String, ByVal IDUser As Integer)
        ' Loads the quote's contacts into the Contact array. The select list, joins and filter are
        ' built separately and combined by Tool.CreerRequeteFiltre with the Spread name and
        ' IDUser.
        Dim DS_Contact As New DataSet
        Dim FROM As StringBuilder
        ' Column list only, without the SELECT keyword. The full statement is put together by
        ' CreerRequeteFiltre from this list and the FROM and WHERE pieces below.
        Dim SELECT_ As StringBuilder = New StringBuilder
        Dim WHERE As StringBuilder
        Dim Requete As String

        'Construction de la requete de récupération
        SELECT_.Append("CONTACTDEVISCLIENT.IDCONTACT, ")
        SELECT_.Append("CONTACTDEVISCLIENT.NOM, ")
        SELECT_.Append("CONTACTDEVISCLIENT.PRENOM, ")
        SELECT_.Append("CONTACTDEVISCLIENT.FONCTION, ")
        SELECT_.Append("CONTACTDEVISCLIENT.ADRESSE1, ")
        SELECT_.Append("CONTACTDEVISCLIENT.ADRESSE2, ")
        SELECT_.Append("CONTACTDEVISCLIENT.ADRESSE3, ")
        SELECT_.Append("CONTACTDEVISCLIENT.ZC, ")
        SELECT_.Append("CONTACTDEVISCLIENT.VILLE, ")
        SELECT_.Append("CONTACTDEVISCLIENT.ETAT, ")
        SELECT_.Append("CONTACTDEVISCLIENT.IDPAYS, ")
        SELECT_.Append("CONTACTDEVISCLIENT.TEL, ")
        SELECT_.Append("CONTACTDEVISCLIENT.DOMICILE, ")
        SELECT_.Append("CONTACTDEVISCLIENT.FAX, ")
        SELECT_.Append("CONTACTDEVISCLIENT.MAIL, ")
        SELECT_.Append("CONTACTDEVISCLIENT.MOBILE, ")
        SELECT_.Append("CONTACTDEVISCLIENT.SITA, ")
        SELECT_.Append("CONTACTDEVISCLIENT.IDDEPARTEMENT, ")
        SELECT_.Append("CONTACTDEVISCLIENT.IDTIERS, ")
        SELECT_.Append("CONTACTDEVISCLIENT.IDSITE, ")
        SELECT_.Append("CONTACTDEVISCLIENT.DEFAUT, ")
        SELECT_.Append("DEPARTEMENT.LIBELLE, ")
        SELECT_.Append("COORD.NOMSITE, ")
        SELECT_.Append("CONTACTDEVISCLIENT.NOTE")

        FROM = New StringBuilder()
        FROM.Append("FROM CONTACTDEVISCLIENT ")
        FROM.Append("LEFT JOIN DEPARTEMENT ON CONTACTDEVISCLIENT.IDDEPARTEMENT = DEPARTEMENT.IDDEPARTEMENT ")
        ' LEFT JOINs keep a contact even when it has no department or site. LIBELLE and NOMSITE
        ' are then NULL and become empty strings.
        FROM.Append("LEFT JOIN COORD ON COORD.IDCOORD = CONTACTDEVISCLIENT.IDSITE")

        WHERE = New StringBuilder()
        ' Restricts the contacts to the current IDDevis, so that field must be set first.
        WHERE.Append("WHERE CONTACTDEVISCLIENT.IDDEVISCLIENT = ").Append(IDDevis)

        Tool.setAccesBD(dbAccess)
        Requete = Tool.CreerRequeteFiltre(Spread, IDUser, SELECT_.ToString, FROM.ToString, Nothing, WHERE.ToString, False, True, "", "", "", "")
        DS_Contact = dbAccess.executeRequeteSelect(Requete)

        'Récupération des résultats 
        If DS_Contact.Tables(0).Rows.Count > 0 Then
            ' ReDim without Preserve discards earlier contacts and sizes the array to the row
            ' count. For example, four rows give indices 0 to 3. When no row comes back, Contact
            ' keeps its previous value.
            ReDim Contact(DS_Contact.Tables(0).Rows.Count - 1)

            For i As Integer = 0 To Contact.GetUpperBound(0)
                Contact(i) = New Third.CContact
                ' Rows are copied in result order. Every NULL column is replaced by 0 for keys and
                ' numbers, and by an empty string for text.
                Contact(i).IDContact = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("IDCONTACT"), 0)
                Contact(i).Nom = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("NOM"), "")
                Contact(i).Prenom = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("PRENOM"), "")
                Contact(i).Fonction = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("FONCTION"), "")
                Contact(i).Adresse1 = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("ADRESSE1"), "")
                Contact(i).Adresse2 = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("ADRESSE2"), "")
                Contact(i).Adresse3 = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("ADRESSE3"), "")
                Contact(i).ZC = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("ZC"), "")
                Contact(i).Ville = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("VILLE"), "")
                Contact(i).Etat = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("ETAT"), "")
                Contact(i).IDPays = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("IDPAYS"), 0)
                Contact(i).Tel = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("TEL"), "")
                Contact(i).Domicile = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("DOMICILE"), "")
                Contact(i).Fax = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("FAX"), "")
                Contact(i).Mail = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("MAIL"), "")
                Contact(i).Portable = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("MOBILE"), "")
                Contact(i).SITA = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("SITA"), "")
                Contact(i).IDDepartement = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("IDDEPARTEMENT"), 0)
                Contact(i).Departement = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("LIBELLE"), "")
                Contact(i).Note = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("NOTE"), "")
                Contact(i).IDTiers = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("IDTIERS"), 0)
                Contact(i).IDSite = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("IDSITE"), 0)
                Contact(i).NomSite = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("NOMSITE"), "")
                ' DEFAUT falls back to 0 when NULL. Saving writes it back through
                ' Convert.ToSingle.
                Contact(i).Defaut = Converter.ConvertDBNull(DS_Contact.Tables(0).Rows(i)("DEFAUT"), 0)
            Next i
        End If

        ' Releases the local reference to the DataSet. The Contact array keeps only the copied
        ' values.
        DS_Contact = Nothing
    End Sub

    ''' <summary>Récupère les coordonnées de facturation (F) ou de livraison (L) du devis</summary>
    ''' <remarks></remarks>
    Public Sub getInfosCoord(ByVal TypeCoord As Char)
        ' Reads one set of addresses for the quote. TypeCoord F reads the billing columns into a
        ' new CoordFact, and L reads the delivery columns into a new CoordLiv.
        Dim DS_InfosCoord As New DataSet

        StringBuilder = New System.Text.StringBuilder()

        'Construction de la requete de récupération
        StringBuilder.Append("SELECT INFOSDEVISCLIENT.").Append(TypeCoord).Append("NOMSITE, ")
        ' The column names are built by putting the TypeCoord character in front of each base
        ' name. For example, F and ADRESSE1 give FADRESSE1.
        StringBuilder.Append("INFOSDEVISCLIENT.").Append(TypeCoord).Append("ADRESSE1, ")
        StringBuilder.Append("INFOSDEVISCLIENT.").Append(TypeCoord).Append("ADRESSE2, ")
        StringBuilder.Append("INFOSDEVISCLIENT.").Append(TypeCoord).Append("ADRESSE3, ")
        StringBuilder.Append("INFOSDEVISCLIENT.").Append(TypeCoord).Append("ZC, ")
        StringBuilder.Append("INFOSDEVISCLIENT.").Append(TypeCoord).Append("VILLE, ")
        StringBuilder.Append("INFOSDEVISCLIENT.").Append(TypeCoord).Append("ETAT, ")
        StringBuilder.Append("INFOSDEVISCLIENT.").Append(TypeCoord).Append("IDPAYS, ")
        StringBuilder.Append("INFOSDEVISCLIENT.").Append(TypeCoord).Append("TEL, ")
        StringBuilder.Append("INFOSDEVISCLIENT.").Append(TypeCoord).Append("FAX, ")
        StringBuilder.Append("INFOSDEVISCLIENT.").Append(TypeCoord).Append("MAIL ")
        StringBuilder.Append("FROM INFOSDEVISCLIENT ").Append("WHERE INFOSDEVISCLIENT.IDDEVISCLIENT = ").Append(IDDevis)

        ' Only the first row is used. The quote is expected to have a single INFOSDEVISCLIENT row.
        DS_InfosCoord = dbAccess.executeRequeteSelect(StringBuilder.ToString)

        'Récupération des résultats 
        If DS_InfosCoord.Tables(0).Rows.Count > 0 Then
            ' Any character other than F or L reaches neither case, so neither address field is
            ' changed.
            Select Case TypeCoord
                ' A new object replaces the old one, so fields not read here return to their
                ' defaults.
                Case "F"c
                    CoordFact = New Third.CCoordonnees
                    CoordFact.NomSite = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("FNOMSITE"), "")
                    CoordFact.Adresse1 = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("FADRESSE1"), "")
                    CoordFact.Adresse2 = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("FADRESSE2"), "")
                    CoordFact.Adresse3 = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("FADRESSE3"), "")
                    CoordFact.ZC = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("FZC"), "")
                    CoordFact.Ville = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("FVILLE"), "")
                    CoordFact.Etat = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("FETAT"), "")
                    CoordFact.IDPays = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("FIDPAYS"), 0)
                    CoordFact.Tel = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("FTEL"), "")
                    CoordFact.Fax = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("FFAX"), "")
                    CoordFact.Mail = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("FMAIL"), "")
                ' Same mapping as the billing case, using the L columns and CoordLiv.
                Case "L"c
                    CoordLiv = New Third.CCoordonnees
                    CoordLiv.NomSite = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("LNOMSITE"), "")
                    CoordLiv.Adresse1 = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("LADRESSE1"), "")
                    CoordLiv.Adresse2 = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("LADRESSE2"), "")
                    CoordLiv.Adresse3 = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("LADRESSE3"), "")
                    CoordLiv.ZC = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("LZC"), "")
                    CoordLiv.Ville = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("LVILLE"), "")
                    CoordLiv.Etat = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("LETAT"), "")
                    CoordLiv.IDPays = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("LIDPAYS"), 0)
                    CoordLiv.Tel = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("LTEL"), "")
                    CoordLiv.Fax = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("LFAX"), "")
                    CoordLiv.Mail = Converter.ConvertDBNull(DS_InfosCoord.Tables(0).Rows(0)("LMAIL"), "")
            End Select
        End If

        DS_InfosCoord = Nothing
    End Sub

    ''' <summary>
    ''' Obtient la liste des différents établissement du client
    ''' </summary>
    ''' <param name="IDUser">Id utilisateur</param>
    ''' <returns>Le dataset contenant la liste des sites</returns>
    ''' <remarks></remarks>
    Public Function getListeSites(ByVal IDUser As Integer) As DataSet
        ' UNION of the sites linked to the user and the site already stored on this quote. The
        ' quote's own site stays selectable even when the user is no longer linked to it. UNION
        ' removes duplicates, and the ORDER BY sorts the combined list by name.
        Return dbAccess.executeRequeteSelect("SELECT TIERS.IDTIERS, TIERS.NOM FROM UTILISATEUR INNER JOIN UTILISATEURSITE ON UTILISATEURSITE.IDUTILISATEUR = UTILISATEUR.IDUTILISATEUR INNER JOIN TIERS ON TIERS.IDTIERS = UTILISATEURSITE.IDSITE WHERE UTILISATEUR.IDUTILISATEUR = " & IDUser & " UNION SELECT TIERS.IDTIERS, TIERS.NOM FROM DEVISCLIENT INNER JOIN TIERS ON TIERS.IDTIERS = DEVISCLIENT.IDSITE WHERE DEVISCLIENT.IDDEVISCLIENT = " & IDDevis & " ORDER BY TIERS.NOM ASC")
    End Function

    ''' <summary>Récupère les informations d'envoi du devis</summary>
    ''' <remarks></remarks>
    Public Function getSentInfos() As DataSet
        ' The INNER JOIN drops send records whose operator has no UTILISATEUR row. The newest send
        ' comes first, and the operator is shown as first name, a space, then last name.
        Return dbAccess.executeRequeteSelect("SELECT NUMVERSION, DATEENVOI, METHODE, AUTRE, REMARQUE, UTILISATEUR.PRENOM + ' ' + UTILISATEUR.NOM AS OPERATEUR FROM INFOSENVOIDEVISCLIENT INNER JOIN UTILISATEUR ON UTILISATEUR.IDUTILISATEUR = INFOSENVOIDEVISCLIENT.IDOPERATEUR WHERE IDDEVISCLIENT = " & IDDevis & " ORDER BY DATEENVOI DESC")
    End Function

    ''' <summary>Recupere les infos principales du formulaire Devis</summary>
    ''' <param name="Spread">Nom du spread associe à la recherche</param>
    ''' <param name="IDUser">identifiant de l'opérateur de la recherche</param>
    ''' <remarks></remarks>
    Protected Sub getInfosGeneral(ByVal Spread As String, ByVal IDUser As Integer)
        ' Fills the header fields of the quote from DEVISCLIENT for the current IDDevis. Contacts
        ' and addresses are loaded separately by getInfosContact and getInfosCoord.
        Dim dsDevis As New DataSet

        'Construction de la requete
        StringBuilder = New System.Text.StringBuilder()

        ' LEFT JOINs keep the quote row when the client, status operator or tray is missing. The
        ' joined columns CLIENT, OPSTATUT, LIBELLE and DESCRIPTION are then NULL and become empty
        ' strings below.
        StringBuilder.Append("SELECT DEVISCLIENT.IDCRITICITE, DEVISCLIENT.IDCLIENT, DEVISCLIENT.IDNUMDOC, DEVISCLIENT.NUMDOC, TIERS.CODE + ' - ' + TIERS.NOM AS CLIENT, DEVISCLIENT.IDSITE, DEVISCLIENT.IDSTATUT, DEVISCLIENT.IDOPSTATUT, DEVISCLIENT.IDBANETTE, UTILISATEUR.PRENOM + ' ' + UTILISATEUR.NOM AS OPSTATUT, DEVISCLIENT.OPERATEUR, DEVISCLIENT.MAILOPERATEUR, DEVISCLIENT.COMMENTAIRE, DEVISCLIENT.REFCLIENT, DEVISCLIENT.IDTVA, DEVISCLIENT.IDMODEPAIEMENT, DEVISCLIENT.IDDELAISPAIEMENT, DEVISCLIENT.IDDEVISE, DEVISCLIENT.DATEDEVIS, DEVISCLIENT.EXPIRYDATE, BANETTE.LIBELLE, BANETTE.DESCRIPTION FROM DEVISCLIENT LEFT JOIN TIERS ON DEVISCLIENT.IDCLIENT = TIERS.IDTIERS LEFT JOIN UTILISATEUR ON DEVISCLIENT.IDOPSTATUT = UTILISATEUR.IDUTILISATEUR LEFT JOIN BANETTE ON DEVISCLIENT.IDBANETTE = BANETTE.IDBANETTE WHERE DEVISCLIENT.IDDEVISCLIENT = ").Append(IDDevis)

        ' When no row matches IDDevis, every field keeps its previous value.
        dsDevis = dbAccess.executeRequeteSelect(StringBuilder.ToString)

        'Récupération des résultats
        If dsDevis.Tables(0).Rows.Count > 0 Then
            'Obets information général
            IDCriticite = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("IDCRITICITE"), 0)
            IDModePaiement = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("IDMODEPAIEMENT"), 0)
            IDDelaisPaiement = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("IDDELAISPAIEMENT"), 0)
            IDTVA = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("IDTVA"), 0)
            IDClient = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("IDCLIENT"), 0)
            ' Loading IDNumDoc lets a later modifyGeneralInfos see a non-zero key and reuse the
            ' existing NUMDOC row instead of creating another.
            IDNumDoc = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("IDNUMDOC"), 0)
            IDBanette = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("IDBANETTE"), 0)
            Numero = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("NUMDOC"), "")
            Client = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("CLIENT"), "")
            Operateur = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("OPERATEUR"), "")
            Commentaire = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("COMMENTAIRE"), "")
            RefClient = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("REFCLIENT"), "")
            DateDevis = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("DATEDEVIS"), 0)
            IDDevise = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("IDDEVISE"), 0)
            IDSite = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("IDSITE"), 0)
            InfosStatut.IDOperateur = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("IDOPSTATUT"), 0)
            InfosStatut.IDStatut = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("IDSTATUT"), 0)
            InfosStatut.Operateur = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("OPSTATUT"), "")
            ' Runs a second query for the highest version sent. For example, sends with versions
            ' 1, 2 and 3 give 3, and a quote with no send falls back to 0 through ConvertDBNull.
            InfosEnvoi.NumVersion = Converter.ConvertDBNull(dbAccess.executeRequeteSelectUnique("SELECT MAX(NUMVERSION) FROM INFOSENVOIDEVISCLIENT WHERE IDDEVISCLIENT = " & IDDevis), 0)
            Banette = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("LIBELLE"), "")
            DescriptionBanette = Converter.ConvertDBNull(dsDevis.Tables(0).Rows(0)("DESCRIPTION"), "")
            ' Assigned straight from the row without a DBNull default, so EXPIRYDATE must hold a
            ' date for this conversion to succeed.
            m_ExpiryDate = dsDevis.Tables(0).Rows(0)("EXPIRYDATE")
        End If

        dsDevis = Nothing
    End Sub

#End Region

    'Obtenir le TEST_PN_OPTION SUR LE DEVIS CLIENT
    Friend Function Test_PN_Option_Sur_Devis(ByVal idDevis As Integer) As DataSet
        ' Works on the quote key passed in, not on the IDDevis field.
        Dim req As String
        ' Calls the stored procedure TEST_PN_OPTION_SUR_DEVIS with the key as its argument. Its
        ' result sets come back as the returned DataSet.
        req = "exec TEST_PN_OPTION_SUR_DEVIS " & idDevis
        Return dbAccess.executeRequeteSelect(req)
    End Function

End Class
