Imports System.Text
Imports DRADEREX_DBTools

Namespace Third
    ''' <summary>
    ''' Ensemble des traitements ayant trait aux Tiers et Transitaires.
    ''' </summary>
    ''' <remarks>Dans le cadre des fiches fournisseurs et clients et pour des besoins ponctuels, nous avons besoin
    ''' de tables spécifiques, constituées des mêmes champs. Dans AW, cela est fait de manière transparente
    ''' par l'intermédiaire d'objets similaires, avec le même nom : rename l'objet, élargir le rename, affecter
    ''' la table de travail.
    ''' Une solution de facilité a été trouvée dans ce framework. En effet, rien n'interdit à une classe d'être
    ''' héritée puis réimplémentée dans la classe fille. On peut de ce fait redéfinir la requête de création,
    ''' de modification et d'interrogation pour appliquer aux enregistrements la table de travail. Il y a néanmoins
    ''' une restriction : rappels : VB.NET est moins puissant que AW quant à la diversité des objets, cependant
    ''' le développement de l'application pourrait en pâtir ; la syntaxe de l'instruction Inherits "namespace.classe"
    ''' ne peut être mise qu'une seule fois dans le code, ce qui nous oblige à multiplier les classes pour arriver
    ''' au même résultat.</remarks>
    ''' <history>
    ''' 26/02/2008 - création
    ''' </history>
    <Serializable()> Public MustInherit Class CThird

        ''' <summary>
        ''' Distinction effectuée entre les comptes généraux et les comptes de charges.
        ''' </summary>
        ''' <history>
        ''' 26/05/2008 - création
        ''' </history>
        <Serializable()> Public Structure SCompte
            Dim IDCompte As Integer
            Dim Libelle As String
        End Structure

        ''' <summary>
        ''' Structure d'un transitaire.
        ''' </summary>
        ''' <history>
        ''' 18/03/2008 - création
        ''' </history>
        <Serializable()> Public Structure STransitaire
            Dim IDTiers As Integer
            Dim Nom As String
            Dim Tel As String
            Dim Fax As String
            Dim Mail As String
            Dim Ville As String
            Dim Defaut As Boolean
            Dim Comptes As SCompte()
        End Structure
        Public ExcludeFromStat As Boolean
        Public IDTiers As Integer
        Public Code As String
        Public Nom As String
        Public IDModePaiement As Integer
        Public IDDelaisPaiement As Integer
        Public IDDevise As Integer
        Public IDTVA As Integer
        Public Commentaire As String
        Public Contact As CContact()
        ''' <summary>
        ''' Accès à la base de données.
        ''' </summary>
        ''' <history>
        ''' 06/03/2008 - création
        ''' </history>
        <NonSerialized()> Protected dbAccess As New CDBAccess

        ''' <summary>
        ''' Outil permettant de convertir une valeur issue d'un DataReader aux types peu porteurs en types forts.
        ''' </summary>
        ''' <history>
        ''' 27/02/2008 - création
        ''' </history>
        Protected Converter As New CConvert

        ''' <summary>
        ''' Pointeur vers un objet StringBuilder.
        ''' </summary>
        ''' <history>
        ''' 26/02/2008 - création
        ''' </history>
        Protected StringBuilder As System.Text.StringBuilder

        ''' <summary>
        ''' Pointeur vers une telle classe.
        ''' </summary>
        ''' <history>
        ''' 31/03/2008 - création
        ''' </history>
        Protected Tool As New CTools

        ''' <summary>
        ''' Enregistre dans la table TIERS des informations communes, aux tiers comme aux transitaires.
        ''' </summary>
        ''' <param name="IDUser">Utilisateur effectuant l'opération.</param>
        ''' <returns>Identifiant créé dans TIERS.</returns>
        ''' <history>
        ''' 26/02/2008 - création, prise en compte par défaut des modes et délais de paiement
        ''' </history>
        Protected Function saveInfosTiers(ByVal IDUser As Integer) As Integer
            ' plus besoin de rapatrier les informations par défaut
            Dim DtSet As New DataSet

            ' insert dans TIERS
            Tool.setAccesBD(dbAccess)
            IDTiers = Tool.getFirstID("TIERS", "IDTIERS")

            StringBuilder = New System.Text.StringBuilder
            StringBuilder.Append("INSERT INTO TIERS(IDTIERS, CODE, NOM, IDMODEPAIEMENT, ")
            StringBuilder.Append("IDDELAISPAIEMENT, IDDEVISE, IDTVA, COMMENTAIRE,EXCLUDE_PROCESSINGTIME_STAT , [USER], DATE) VALUES(")
            StringBuilder.Append(IDTiers).Append(", """)
            StringBuilder.Append(Replace(Code, """", """""")).Append(""", """)
            StringBuilder.Append(Replace(Nom, """", """""")).Append(""", ")
            StringBuilder.Append(IDModePaiement).Append(", ")
            StringBuilder.Append(IDDelaisPaiement).Append(", ")
            StringBuilder.Append(IDDevise).Append(", ")
            StringBuilder.Append(IDTVA).Append(", """)
            StringBuilder.Append(Replace(Commentaire, """", """""")).Append(""", ")
            Dim Exclude As Integer = 0
            If ExcludeFromStat = True Then Exclude = 1
            StringBuilder.Append(Exclude).Append(", ")
            StringBuilder.Append(IDUser).Append(", """)
            StringBuilder.Append(Date.Now).Append(""")")
            dbAccess.executeRequeteAction(StringBuilder.ToString(), -1)

            Return IDTiers
        End Function

        ''' <summary>
        ''' Modifie dans la table TIERS des informations communes, aux tiers comme aux transitaires.
        ''' </summary>
        ''' <param name="IDUser">Utilisateur effectuant l'opération.</param>
        ''' <history>
        ''' 26/02/2008 - création, prise en compte par défaut des modes et délais de paiement
        ''' </history>
        Protected Sub modifyInfosTiers(ByVal IDUser As Integer)
            StringBuilder = New System.Text.StringBuilder
            StringBuilder.Append("UPDATE TIERS SET CODE = """).Append(Replace(Code, """", """""")).Append(""", ")
            StringBuilder.Append("NOM = """).Append(Replace(Nom, """", """""")).Append(""", ")
            StringBuilder.Append("IDDEVISE = ").Append(IDDevise).Append(", ")
            StringBuilder.Append("IDTVA = ").Append(IDTVA).Append(", ")
            StringBuilder.Append("IDMODEPAIEMENT = ").Append(IDModePaiement).Append(", ")
            StringBuilder.Append("IDDELAISPAIEMENT = ").Append(IDDelaisPaiement).Append(", ")
            StringBuilder.Append("COMMENTAIRE = """).Append(Replace(Commentaire, """", """""")).Append(""", ")
            Dim Exclude As Integer = 0
            If ExcludeFromStat = True Then Exclude = 1
            StringBuilder.Append("EXCLUDE_PROCESSINGTIME_STAT = " & Exclude & ", ")
            StringBuilder.Append("[USER] = ").Append(IDUser).Append(", ")
            StringBuilder.Append("DATE = """).Append(Date.Now).Append(""" ")
            StringBuilder.Append("WHERE TIERS.IDTIERS = ").Append(IDTiers)
            dbAccess.executeRequeteAction(StringBuilder.ToString(), -1)
        End Sub

        ''' <summary>
        ''' Enregistre les coordonnées liées au tiers. Pendant responsable des devises et délais de paiement.
        ''' </summary>
        ''' <history>
        ''' 04/03/2008 - création
        ''' 05/03/2008 - documentation, suppression d'une coordonnées si elle a été emplie mais que tout les champs
        '''              ont été vidés
        ''' 10/04/2008 - passage par l'instance
        ''' </history>
        Protected Sub EnregistreCoordonnees(ByVal Coordonnees As CCoordonnees, ByVal IDUser As Integer)
            Coordonnees.setAccesBD(dbAccess)
            Coordonnees.IDTiers = IDTiers

            ' prise en compte de l'interface utilisateur et des spécificités des drops (délai),
            ' enregistrement des coordonnées
            If Coordonnees.NomSite = Nothing And Coordonnees.Type = Nothing Then
                ' avec la remontée de l'information qu'il n'y aucune donnée
                Coordonnees.del()
            ElseIf Coordonnees.IDCoord <> 0 Then
                Coordonnees.modify(IDUser)
            Else
                Coordonnees.IDCoord = Coordonnees.save(IDUser)
            End If
        End Sub

        ''' <summary>
        ''' Déclare la coordonnées par défaut.
        ''' </summary>
        ''' <history>
        ''' 02/04/2008 - création
        ''' </history>
        Protected Sub DeclareCoordDefaut(ByVal IDTiers As Integer, ByVal IDCoord As Integer, ByVal TypeCoord As Char, ByVal IDUser As Integer)
            dbAccess.executeRequeteAction("UPDATE COORD SET DEFAUT = 0, [USER] = " & IDUser & ", DATE = """ & Date.Now & """ WHERE COORD.IDTIERS = " & IDTiers & " AND COORD.IDTYPE = (SELECT TYPECOORD.IDTYPECOORD FROM TYPECOORD WHERE TYPECOORD.LIBELLE = """ & TypeCoord & """)", -1)
            dbAccess.executeRequeteAction("UPDATE COORD SET DEFAUT = 1, [USER] = " & IDUser & ", DATE = """ & Date.Now & """ WHERE COORD.IDCOORD = " & IDCoord, -1)
        End Sub

        ''' <summary>
        ''' Supprime les coordonnées physiquement, qu'elles soient utilisées ou non.
        ''' </summary>
        ''' <history>
        ''' 02/04/2008 - création
        ''' </history>
        Protected Sub SupprimeCoordonnees(ByVal Coordonnees As CCoordonnees)
            Coordonnees.setAccesBD(dbAccess)
            Coordonnees.del()
        End Sub

        ''' <summary>
        ''' Enregistre les contacts liés au tiers.
        ''' </summary>
        ''' <history>
        ''' 04/03/2008 - création, documentation
        ''' 12/03/2008 - prise en compte du contact par défaut
        ''' 10/04/2008 - passage par l'instance
        ''' </history>
        Protected Sub EnregistreContacts(ByVal IDUser As Integer)
            If Contact Is Nothing = False Then
                Dim Defaut As Integer = -1
                For i As Integer = 0 To Contact.GetUpperBound(0)
                    Contact(i).setAccesBD(dbAccess)
                    Contact(i).IDTiers = IDTiers

                    ' enregistrement des contacts
                    If Contact(i).Nom = Nothing Then
                        ' avec la remontée de l'information qu'il n'y aucune donnée
                        Contact(i).del()
                    Else
                        ' si ça doit être le contact par défaut
                        If Contact(i).Defaut = True Then Defaut = i

                        If Contact(i).IDContact <> 0 Then
                            Contact(i).modify(IDUser)
                        Else
                            Contact(i).IDContact = Contact(i).save(IDUser)
                        End If

                        ' si ça doit être le contact par défaut
                        If Defaut <> -1 Then DeclareContactDefaut(IDTiers, Contact(Defaut).IDContact, IDUser)
                    End If
                Next
            End If
        End Sub

        ''' <summary>
        ''' Déclare le contact par défaut.
        ''' </summary>
        ''' <history>
        ''' 12/03/2008 - création
        ''' </history>
        Private Sub DeclareContactDefaut(ByVal IDTiers As Integer, ByVal IDContact As Integer, ByVal IDUser As Integer)
            dbAccess.executeRequeteAction("UPDATE CONTACT SET DEFAUT = 0, [USER] = " & IDUser & ", DATE = """ & Date.Now & """ WHERE CONTACT.IDTIERS = " & IDTiers, -1)
            dbAccess.executeRequeteAction("UPDATE CONTACT SET DEFAUT = 1, [USER] = " & IDUser & ", DATE = """ & Date.Now & """ WHERE CONTACT.IDCONTACT = " & IDContact, -1)
        End Sub

        ''' <summary>
        ''' Supprime les contacts présents dans la structure physiquement et dans la base de données.
        ''' </summary>
        ''' <history>
        ''' 07/03/2008 - création
        ''' 18/03/2008 - possibilité de contact inexistant
        ''' 10/04/2008 - passage par l'instance
        ''' </history>
        Protected Sub SupprimeContacts()
            If Contact Is Nothing = False Then
                For i As Integer = 0 To Contact.GetUpperBound(0)
                    Contact(i).setAccesBD(dbAccess)
                    Contact(i).del()
                Next
            End If
        End Sub

        ''' <summary>
        ''' Renvoie l'ensemble des coordonnées présentes en base pour le tiers qui sont liées aux ADV correspondants à
        ''' son poste.
        ''' </summary>
        ''' <param name="TypeCoord">Type de la coordonnées : livraison, facturation, fournisseur.</param>
        ''' <param name="Spread">Nom de la colonne de la datatable sur laquelle le sens du tri va se faire.</param>
        ''' <param name="Filtre">Ensemble des filtres utilisateur à appliquer sur la requête.</param>
        ''' <param name="IDUser">Utilisateur dont les droits doivent s'appliquer sur le résultat de la requête.</param>
        ''' <param name="DisplayAll">Pour indiquer si l'on doit renvoyer tous les enregistrements (On) ou alors
        ''' uniquement ceux autorisés (Off).</param>
        ''' <returns>Tableau de coordonnées.</returns>
        ''' <history>
        ''' 27/02/2008 - création
        ''' 28/02/2008 - méthode pour supprimer la boucle
        ''' 10/03/2008 - pris en compte des filtres
        ''' 25/03/2008 - ajout des branches
        ''' </history>
        Public Function getInfosCoord(ByVal TypeCoord As Char, _
                                      Optional ByVal Spread As String = "", _
                                      Optional ByVal Filtre As String() = Nothing, _
                                      Optional ByVal IDUser As Integer = Nothing, _
                                      Optional ByVal DisplayAll As Boolean = False) _
                                      As CCoordonnees()
            ' rapatriement des données de toutes les coordonnées liées au tiers filtré qui
            ' concernent le type souhaité
            Dim Coordonnees As CCoordonnees() = Nothing

            Dim Coord As New CCoordonnees
            Coord.setAccesBD(dbAccess)
            Dim DtSet As DataSet = Coord.getListe(IDTiers, TypeCoord, Spread, Filtre, IDUser, DisplayAll, False)

            ' remplacement de la boucle par des méthodes
            If DtSet.Tables(0).Rows.Count > 0 Then
                ReDim Coordonnees(DtSet.Tables(0).Rows.Count - 1)

                For i As Integer = 0 To DtSet.Tables(0).Rows.Count - 1
                    Coordonnees(i) = New CCoordonnees
                    Coordonnees(i).IDCoord = Converter.ConvertDBNull(DtSet.Tables(0).Rows(i).Item("IDCOORD"), 0)
                    Coordonnees(i).IDPays = Converter.ConvertDBNull(DtSet.Tables(0).Rows(i).Item("IDPAYS"), 0)
                    Coordonnees(i).IDTVA = Converter.ConvertDBNull(DtSet.Tables(0).Rows(i).Item("IDTVA"), 0)
                    Coordonnees(i).IDDevise = Converter.ConvertDBNull(DtSet.Tables(0).Rows(i).Item("IDDEVISE"), 0)
                    Coordonnees(i).NomSite = Converter.ConvertDBNull(DtSet.Tables(0).Rows(i).Item("NOMSITE"), "")
                    Coordonnees(i).Adresse1 = Converter.ConvertDBNull(DtSet.Tables(0).Rows(i).Item("ADRESSE1"), "")
                    Coordonnees(i).Adresse2 = Converter.ConvertDBNull(DtSet.Tables(0).Rows(i).Item("ADRESSE2"), "")
                    Coordonnees(i).Adresse3 = Converter.ConvertDBNull(DtSet.Tables(0).Rows(i).Item("ADRESSE3"), "")
                    Coordonnees(i).ZC = Converter.ConvertDBNull(DtSet.Tables(0).Rows(i).Item("ZC"), "")
                    Coordonnees(i).Ville = Converter.ConvertDBNull(DtSet.Tables(0).Rows(i).Item("VILLE"), "")
                    Coordonnees(i).Etat = Converter.ConvertDBNull(DtSet.Tables(0).Rows(i).Item("ETAT"), "")
                    Coordonnees(i).Tel = Converter.ConvertDBNull(DtSet.Tables(0).Rows(i).Item("TEL"), "")
                    Coordonnees(i).Fax = Converter.ConvertDBNull(DtSet.Tables(0).Rows(i).Item("FAX"), "")
                    Coordonnees(i).Mail = Converter.ConvertDBNull(DtSet.Tables(0).Rows(i).Item("MAIL"), "")
                    Coordonnees(i).Defaut = Converter.ConvertDBNull(DtSet.Tables(0).Rows(i).Item("DEFAUT"), False)
                    Coordonnees(i).IDTiers = IDTiers
                    Coordonnees(i).Type = TypeCoord
                Next
            End If

            ' libération de la mémoire
            DtSet = Nothing
            Coord = Nothing

            Return Coordonnees
        End Function


        ''' <summary>
        ''' Renvoie l'ensemble des contacts présents en base pour le tiers qui sont liées aux ADV correspondants à
        ''' son poste.
        ''' </summary>
        ''' <param name="Spread">Nom de la colonne de la datatable sur laquelle le sens du tri va se faire.</param>
        ''' <param name="Filtre">Ensemble des filtres utilisateur à appliquer sur la requête.</param>
        ''' <param name="IDUser">Utilisateur dont les droits doivent s'appliquer sur le résultat de la requête.</param>
        ''' <param name="DisplayAll">Pour indiquer si l'on doit renvoyer tous les enregistrements (On) ou alors
        ''' uniquement ceux autorisés (Off).</param>
        ''' <history>
        ''' 27/02/2008 - création
        ''' 05/03/2008 - document, prise en compte du contact par défaut
        ''' 10/03/2008 - mise à jour de la documentation, utilisation de la méthode setAccesBD
        ''' 25/04/2008 - passage par les objets propres pour le rapatriement des données
        ''' </history>
        Public Sub getInfosContact(ByVal Spread As String, ByVal Filtre As String(), ByVal IDUser As Integer, Optional ByVal DisplayAll As Boolean = False)
            ' rapatriement des données de toutes les contacts liés au tiers filtré qui
            ' concernent le type souhaité
            Dim Ctc As CContact = New CContact
            Ctc.setAccesBD(dbAccess)

            Contact = Ctc.getListe(IDTiers, Spread, Filtre, IDUser, DisplayAll)

            Ctc = Nothing
        End Sub

    End Class

End Namespace
