Imports AMS_DBTools

''' <summary>
''' Caractéristique
''' </summary>
<Serializable()> _
Public Class CCharacteristic

    '*************** Définition des structures ********************
    ' Structure contenant les information d'une valeur de la caracteristique
    <Serializable()> _
    Public Structure SValeurs
        Dim IDValeur As Integer
        Dim Libelle As String
    End Structure
    '************************************************************

    '****************** définition des proprietes ****************
    ''' <summary>
    ''' ID de la Caracteristique
    ''' </summary>
    Public IDCaracteristique As Integer
    ''' <summary>
    '''  libellé de la caracteristique
    ''' </summary>
    Public Caracteristique As String
    ''' <summary>
    ''' la valeur est elle sous forme de liste ?
    ''' </summary>
    Public Liste As Boolean
    ''' <summary>
    ''' valeurs associé à la caracteristique
    ''' </summary>
    Public Valeurs() As SValeurs
    '************************************************************

    '****************** définition des variables *****************
    <NonSerialized()> Private dbAccess As New AMS_DBTools.CDBAccess ' Accés à la base de donnée (objet de la librairie AMS_DBTOOLS)
    Private Converter As New CConvert ' convertisseur de type
    Private Tool As New CTools
    '************************************************************

    '************************************************************
    ' Fonction permettant d'obtenir la liste des caracteristiques
    Public Function getListe() As DataSet
        Dim strRequete As String
        ' ****************************** Construction de la requete ********************************
        strRequete = "SELECT CARACT.IDCARACT, CARACT.LIBELLE FROM CARACT"
        '******************************************************************************************

        ' la méthode ExecuteRequeteSelect renvoi un dataSet contenant toutes les caracteristiques
        Return dbAccess.executeRequeteSelect(strRequete, -1)
    End Function
    ''' <summary>
    ''' Returns the characteristic IDs and their default values for reference IDPN.
    ''' </summary>
    Public Function getListe(ByVal IDPN As Integer) As DataSet
        Dim strRequete As String
        '**************************************** Construction de la requete ********************************
        strRequete = "SELECT CARACTREF.IDCARACT, CARACTREF.VALEURDEF FROM CARACTREF WHERE CARACTREF.IDREF = " & IDPN
        '******************************************************************************************

        ' la méthode ExecuteRequeteSelect renvoi un dataSet contenant toutes les caracteristiques
        Return dbAccess.executeRequeteSelect(strRequete, -1)
    End Function
    ' Fonction permettant d'obtenir les infos sur la caracteristique spécifié par la propriété IDCaracteristique
    Public Sub GetInfos()
        Dim strRequete As String
        Dim myDataSet, myDataSet2 As DataSet
        Dim index, index2 As Integer

        ' ****************************** Construction de la requete ********************************
        strRequete = "SELECT CARACT.LIBELLE, CARACT.LISTE FROM CARACT WHERE CARACT.IDCARACT = " & IDCaracteristique
        ' la méthode ExecuteRequeteSelect renvoi un dataSet contenant les infos de la caracteristique
        myDataSet = dbAccess.executeRequeteSelect(strRequete, -1)

        ' Si la caracteristique existe dans la base de données alors on recupere ses valeurs
        If myDataSet.Tables(0).Rows.Count > 0 Then
            Caracteristique = Converter.ConvertDBNull(myDataSet.Tables(0).Rows(0).Item("LIBELLE"), "")
            ' A null LIBELLE becomes "" and a null LISTE becomes False.
            Liste = Converter.ConvertDBNull(myDataSet.Tables(0).Rows(0).Item("LISTE"), False)

            If Liste Then

                ' Values are sorted by label, so the order in Valeurs is alphabetical rather than
                ' by ID.
                myDataSet2 = dbAccess.executeRequeteSelect("SELECT VALEURCARACT.IDVALEURCARACT, VALEURCARACT.LIBELLE FROM VALEURCARACT WHERE VALEURCARACT.IDCARACT = " & IDCaracteristique & " ORDER BY VALEURCARACT.LIBELLE ASC", -1)
                If myDataSet2.Tables(0).Rows.Count > 0 Then
                    ' Valeurs is only reallocated when rows exist. When the list is empty, Liste
                    ' is False or the ID is not found, the previous contents remain.
                    ReDim Valeurs(myDataSet2.Tables(0).Rows.Count - 1)
                    For index = 0 To myDataSet2.Tables(0).Rows.Count - 1
                        Valeurs(index).IDValeur = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(index).Item("IDVALEURCARACT"), 0)
                        Valeurs(index).Libelle = Converter.ConvertDBNull(myDataSet2.Tables(0).Rows(index).Item("LIBELLE"), "")
                    Next
                End If

            End If
          
        End If
    End Sub

    ' Fonction permettant de sauvegarder la caracteristique
    Public Sub Save(ByVal IDUser As Integer)
        Dim strRequete As String
        Dim index As Integer

        ' Test de l'existence de la caracteristique
        If DejaPresent() Then
            ' Thrown before any write, so a duplicate name leaves the database unchanged.
            Throw New System.Data.DuplicateNameException
        End If

        ' Hands Tool the current access object, which setAccesBD may have replaced since Tool was
        ' created.
        Tool.setAccesBD(dbAccess)

        ' On recupere le 1er identifiant disponible pour la caracteristique
        IDCaracteristique = Tool.getFirstID("CARACT", "IDCARACT")

        '**************************************** Construction de la requete ********************************
        strRequete = "INSERT INTO CARACT(IDCARACT, LIBELLE, LISTE, [USER], DATE) VALUES (" & IDCaracteristique & ", """ & EchapperTexte(Caracteristique) & """, " & Convert.ToSingle(Liste) & ", " & IDUser & ", """ & Date.Now.ToString & """)"
        ' la méthode ExecuteRequeteAction permet d'inserer une nouvelle caracteristique
        dbAccess.executeRequeteAction(strRequete, -1)
        ' Values are written after the CARACT row so that they reference the ID just assigned.
        EnregistreValeurs(IDUser)


    End Sub

    ' Fonction permettant de modifier la caracteristique
    Public Sub Modify(ByVal IDUser As Integer)
        Dim index As Integer

        '**************************************** Construction de la requete ********************************
        dbAccess.executeRequeteAction("UPDATE CARACT SET LIBELLE = """ & EchapperTexte(Caracteristique) & """, LISTE = " & Convert.ToSingle(Liste) & ", [USER] = " & IDUser & ", DATE = """ & Date.Now.ToString & _
                                      """ WHERE IDCARACT = " & IDCaracteristique, -1)

        ' on efface les valeurs précedente
        dbAccess.executeRequeteAction("DELETE FROM VALEURCARACT WHERE IDCARACT = " & IDCaracteristique, -1)
        EnregistreValeurs(IDUser)


    End Sub

    ' Fonction permettant de supprimer la caracteristique
    Public Function Del() As ArrayList
        Dim ListeReference As ArrayList


        Tool.setAccesBD(dbAccess)

        ' On test si la caracteristique est utilisé par les matière
        ' Construction de la requête de suppression pour tester si la caracteristique est utiliser par une reference
        ListeReference = Tool.DejaUtilise(IDCaracteristique, "CARACT")
        ' When references use the characteristic, their list is returned and nothing is deleted.
        ' Otherwise the function reaches its end and returns Nothing.
        If ListeReference.Count > 0 Then
            Return ListeReference
        End If

        ' On efface tout ce qui se rapporte aux caracteristiques
        '**************************************** Construction de la requete ********************************
        dbAccess.executeRequeteAction("DELETE FROM VALEURCARACT WHERE IDCARACT = " & IDCaracteristique, -1)
        ' Values are removed before the characteristic so that no value row is left pointing to a
        ' deleted CARACT row.
        dbAccess.executeRequeteAction("DELETE FROM CARACT WHERE IDCARACT = " & IDCaracteristique, -1)
    End Function

    ' Fonction qui enregistre toutes les valeurs de la caracteristique
    Private Sub EnregistreValeurs(ByVal IDUser As Integer)
        Dim index As Integer
        Dim IDValeurCaracteristique As Integer

        If Liste = True Then

            Tool.setAccesBD(dbAccess)

            ' When Liste is True, Valeurs must be allocated; with Nothing, GetUpperBound throws.
            ' Each value receives a new ID, and any IDValeur already set is overwritten.
            For index = 0 To Valeurs.GetUpperBound(0)
                ' On recupere le 1er identifiant disponible pour la valeur de la caracteristique
                Valeurs(index).IDValeur = Tool.getFirstID("VALEURCARACT", "IDVALEURCARACT")

                '************************************ Construction de la requete *********************************
                dbAccess.executeRequeteAction("INSERT INTO VALEURCARACT(IDVALEURCARACT, IDCARACT, LIBELLE, [USER], DATE) VALUES(" & Valeurs(index).IDValeur & ", " & IDCaracteristique & ", """ & EchapperTexte(Valeurs(index).Libelle) & """, " & IDUser & ", """ & Date.Now.ToString & """)", -1)
            Next

        End If


    End Sub

    ' Fonction qui test si la caracteristique est déjà présente dans la base de données
    Public Function DejaPresent() As Boolean
        ' The current ID is excluded so that a characteristic does not count as its own duplicate.
        ' In Save this runs before a new ID is taken, so the value already in IDCaracteristique is
        ' the one excluded.
        Return dbAccess.executeRequeteSelectUnique("SELECT 1 FROM CARACT WHERE LIBELLE = """ & EchapperTexte(Caracteristique) & """ AND IDCARACT <> " & IDCaracteristique, -1)
    End Function

    ' Fonction servant à changer l'objet d'accès à la base de données
    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess
    End Sub

    ' Double les guillemets d'un texte placé entre guillemets dans une requête
    Private Function EchapperTexte(ByVal texte As String) As String
        ' Literals in these queries are delimited by double quotes, so each inner quote is
        ' doubled; for example a"b becomes a""b.
        Return Replace(texte, """", """""")
    End Function
End Class
