Imports System.Text
Imports DRADEREX_DBTools
Imports System.Data.SqlClient
Imports System.Math
Imports PeldeRex

''' <summary>
''' Classe regroupant différentes fonctions de vérifications et de retours d'informations tels que :
''' <list type="bullet">
''' <item>Recuper le prochain ID pour un insert</item>
''' <item>Récupérer si un ID est utilisé dans plusieurs autres tables</item>
''' Etc
''' </list>
''' </summary>
''' <remarks></remarks>
<Serializable()> _
Public Class CTools
    <NonSerialized()> _
    Dim dbAccess As CDBAccess
    Dim Converter As CConvert

    ''' <summary>
    ''' Constructeur de la classe, celle ci instancie la classe CDB et CConvert
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        dbAccess = New CDBAccess
        Converter = New CConvert

    End Sub

    Public Function DejaUtilise(ByVal ID As Integer, ByVal Suppression As String) As ArrayList


        'Traiter le cas où des éléments dépendent d'autres tables
        'Chercher dans la table personne si ID rencontré
        Dim DataTable As DataTable
        Dim result As ArrayList

        'Chercher dans toutes les tables de Relations
        DataTable = getRelations(Suppression)

        'Chercher tous les enregistrements qui sont utilisés
        result = getMessagesErreur(ID, DataTable)


        Return result

    End Function

    ''' <summary>
    ''' Convertit ne dataset ne datatable1 en un objet dataset_simple.datatable1
    ''' </summary>
    ''' <param name="data">Dataset simple à convertir</param>
    ''' <returns>Dataset simple du type dataset_simple.datatable1</returns>
    ''' <remarks>idDatatable1, libelle est le nom des champs de la table datatable1 </remarks>
    Public Shared Function convertToDatasetSimple_Datatable(ByVal data As DataSet) As Dataset_Simple.DataTable1DataTable

        Dim newDts As Dataset_Simple.DataTable1DataTable = New Dataset_Simple.DataTable1DataTable

        For i As Integer = 0 To data.Tables(0).Rows.Count - 1
            newDts.AddDataTable1Row(CInt(data.Tables(0).Rows(i).Item("id").ToString()), data.Tables(0).Rows(i).Item("libelle").ToString())
        Next
        Return newDts

    End Function


    ''' <summary>
    ''' Ajout un message d'erreur
    ''' </summary>
    ''' <param name="champ1"></param>
    ''' <param name="champ2"></param>
    ''' <returns>retourne l'identifiant enregistré dans la table ERREUR</returns>
    ''' <remarks></remarks>
    Public Function AddErrorMessage(ByVal champ1 As String, ByVal champ2 As String) As Integer

        Dim IDSESSION As Integer

        If Not CBool(IDSESSION) Then IDSESSION = getFirstID("ERREUR", "IDSESSION")

        Dim Requete As New StringBuilder

        Requete.Append("INSERT INTO ERREUR(IDSESSION, CHAMPS1, CHAMPS2) VALUES(")
        Requete.Append(IDSESSION).Append(", """)
        Requete.Append(Replace(champ1, """", """""")).Append(""", """)
        Requete.Append(Replace(champ2, """", """""")).Append(""")")

        dbAccess.executeRequeteAction(Requete.ToString, -1)

        Return IDSESSION

    End Function
    ''' <summary>
    ''' Retourne la table contenant toutes les dépendances par rapport à une suppression
    ''' </summary>
    ''' <param name="Suppression">tuple de la table suppression</param>
    ''' <returns>Table des dépendances à tester</returns>
    ''' <remarks>Nécessite Nom de champs : TABLE, CHAMPSTABLE et MESSAGE</remarks>
    Public Function getRelations(ByVal Suppression As String) As DataTable
        Dim requete As String = "select suppression, champs, [table], [message], case when CHAMPSTABLE is null then champs else champstable end as champsTable from relations where suppression = '" & Replace(Suppression, "'", "''") & "'"

        Return dbAccess.executeRequeteSelect(requete, -1).Tables(0)
    End Function

    ''' <summary>
    ''' Retourne les messages associés aux dépendances lorsque l'identifiant se trouve dans les tables des dépendances
    ''' </summary>
    ''' <param name="ID">Identifiant à tester dans les différentes tables de dépendances</param>
    ''' <param name="DataTable">Table des dépendances</param>
    ''' <returns>Liste <c>ArrayList</c> des messages pour informer l'utilisateur des dépendances originant la suppression superflue</returns>
    ''' <remarks>Nom de champs nécessaires : TABLE, CHAMPSTABLE et MESSAGE</remarks>
    Public Function getMessagesErreur(ByVal ID As Integer, DataTable As DataTable) As ArrayList
        Dim Requete As New StringBuilder
        Dim result As New ArrayList
        'indiceTable est surtout utilisé lorsque des ID sont utilisés dans plusieurs tables
        Dim indiceTable, dejaUtilise As Integer

        If DataTable.Rows.Count > 0 Then

            'Normalement, ceci ne devrait avoir lieu d'être
            For indiceTable = 0 To DataTable.Rows.Count - 1

                Requete = New StringBuilder

                Requete.Append("SELECT 1 FROM ").Append(DataTable.Rows(indiceTable)("TABLE")).Append(" WHERE ").Append(DataTable.Rows(indiceTable)("CHAMPSTABLE")).Append(" = ").Append(ID)
                dejaUtilise = CInt(dbAccess.executeRequeteSelectUnique(Requete.ToString, -1))

                'Si la suppression est utilisée, on affiche le message d'erreur
                If dejaUtilise = 1 Then
                    result.Add(DataTable.Rows(indiceTable)("MESSAGE"))
                End If
            Next
        End If

        Return result
    End Function

    ''' <summary>
    ''' Retourne le première valeur non utilisée par un ou plusieurs champs
    ''' </summary>
    ''' <param name="Table">Table de travail</param>
    ''' <param name="ChampsID">Champs où récupérer le next ID</param>
    ''' <returns><c>Integer</c> La prochaine ID</returns>
    ''' <remarks></remarks>
    Public Function getFirstID(ByVal Table As String, ByVal ChampsID As String) As Integer
        Return Me.Converter.ConvertDBNull(Me.dbAccess.executeRequeteSelectUnique("SELECT MAX(" & ChampsID & ") FROM " & Table, -1), 0) + 1
    End Function


    ''' <summary>
    ''' Accesseur de la variable <c>CDBAccess</c>
    ''' </summary>
    ''' <param name="dbAccess">Classe CDBacess à associer à la classe courante </param>
    ''' <remarks>Doit impérativement être initialisé avant toute manipulation avec la base</remarks>
    Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
        Me.dbAccess = dbAccess

    End Sub

    ''' <summary>
    ''' Permet de créer simplement une chaine de caractères pour une requête SQL classique (SELECT FROM WHERE).
    ''' Les Group By sont automatiques en fonction du select.
    ''' </summary>
    ''' <param name="Spread">Nom du spread associé à la recherche</param>
    ''' <param name="IDUser">Identifiant de l'utilisateur</param>
    ''' <param name="SELECT1">Permet de sélectionner un autre champ que ceux recherché</param>
    ''' <param name="FROM">Table de travail</param>
    ''' <param name="Filtre">Tableau contenant les filtres de la colonne. Pour assurer l'intégrité des champs, le tableau doit être rempli intégralement. 
    ''' Les valeurs vides doivent posséder un ""</param>
    ''' <param name="WHERE1">WHERING</param>
    ''' <param name="FiltreSelect">Ajoute ou non les différents SELECT au GROUP BY</param>
    ''' <param name="DisplayAll">Ajoute ou non le select TOP</param>
    ''' <param name="WHERESPREAD">Ajout possibilité conditions supplémentaires sur WHERE</param>
    ''' <param name="GROUPBY">Gestion des GroupBY personnalisé</param>
    ''' <param name="ORDERBY">Gestion des ORDER BY personnalisé</param>
    ''' <param name="HAVING">Gestion du HAVING personnalisé</param>
    ''' <returns>Chaine de caractères pour une requête SQL classique (SELECT, FROM, WHERE plus Group By et Order By)</returns>
    ''' <remarks></remarks>
    Public Function CreerRequeteFiltre(ByVal Spread As String, ByVal IDUser As Integer, ByVal SELECT1 As String, ByVal FROM As String, Optional ByVal Filtre() As String = Nothing, _
                                    Optional ByVal WHERE1 As String = "", Optional ByVal FiltreSelect As Boolean = True, Optional ByVal DisplayAll As Boolean = False, _
                                    Optional ByVal WHERESPREAD As String = "", Optional ByVal GROUPBY As String = "",
                                    Optional ByVal ORDERBY As String = "", Optional ByVal HAVING As String = "") As String



        'Récupérer les noms des colonens associées au spreadFourn
        Dim requete As New StringBuilder
        If WHERESPREAD = Nothing Then
            requete.Append("SELECT [SELECT], [WHERE], SELECTTOP, ASCDESC FROM SPREADCOLONNE INNER JOIN PREFSPREAD ON PREFSPREAD.IDCOLONNE = SPREADCOLONNE.IDCOLONNE INNER JOIN SPREAD ON SPREADCOLONNE.IDSPREAD = SPREAD.IDSPREAD WHERE SPREAD.NOM = """).Append(Replace(Spread, """", """""")).Append(""" AND PREFSPREAD.VISIBLE = 1 AND PREFSPREAD.IDUTILISATEUR = ").Append(IDUser).Append(" ORDER BY PREFSPREAD.RANG ASC")
        Else
            requete.Append("SELECT [SELECT], [WHERE], SELECTTOP, ASCDESC FROM SPREADCOLONNE INNER JOIN PREFSPREAD ON PREFSPREAD.IDCOLONNE = SPREADCOLONNE.IDCOLONNE INNER JOIN SPREAD ON SPREADCOLONNE.IDSPREAD = SPREAD.IDSPREAD WHERE SPREAD.NOM = """).Append(Replace(Spread, """", """""")).Append(""" AND PREFSPREAD.VISIBLE = 1 AND PREFSPREAD.IDUTILISATEUR = ").Append(IDUser).Append(" AND ").Append(WHERESPREAD).Append(" ORDER BY PREFSPREAD.RANG ASC")
        End If
        Dim DataSet As DataSet = dbAccess.executeRequeteSelect(requete.ToString, -1)

        Dim Indice1 As Integer
        Dim Chaine As New StringBuilder
        Dim ChaineSELECT As New StringBuilder
        Dim ChaineGROUPBY As New StringBuilder
        Dim ChaineORDERBY As New StringBuilder

        If DataSet.Tables(0).Rows.Count > 0 Then

            'Gestion du group by
            For Indice1 = 0 To DataSet.Tables(0).Rows.Count - 1

                'Gestion du select top de la requpete
                If Filtre Is Nothing Then
                    If Not TypeOf (DataSet.Tables(0).Rows(Indice1)("SELECTTOP")) Is DBNull Then
                        If InStr(DataSet.Tables(0).Rows(Indice1)("SELECT"), " AS ") Then
                            ChaineORDERBY.Append("ORDER BY ").Append(Mid(DataSet.Tables(0).Rows(Indice1)("SELECT"), InStr(DataSet.Tables(0).Rows(Indice1)("SELECT"), " AS ") + 4))
                        Else
                            ChaineORDERBY.Append("ORDER BY ").Append(DataSet.Tables(0).Rows(Indice1)("SELECT"))
                        End If
                        ChaineORDERBY.Append(" ").Append(DataSet.Tables(0).Rows(Indice1)("ASCDESC"))
                        If Not DisplayAll Then
                            If DataSet.Tables(0).Rows(Indice1)("SELECTTOP") >= 0 Then
                                Chaine.Append("TOP ").Append(DataSet.Tables(0).Rows(Indice1)("SELECTTOP")).Append(" ")
                            End If
                        End If
                    End If
                End If


                If FiltreSelect Then
                    ChaineSELECT.Append(", ").Append(DataSet.Tables(0).Rows(Indice1)("SELECT"))
                End If

                If Not GROUPBY = "" Then
                    If Mid$(DataSet.Tables(0).Rows(Indice1)("WHERE"), 1, 4) <> "SUM(" Then
                        If InStr(DataSet.Tables(0).Rows(Indice1)("WHERE"), "1", CompareMethod.Text) = 0 And InStr(GROUPBY.ToString, DataSet.Tables(0).Rows(Indice1)("WHERE"), CompareMethod.Text) = 0 Then
                            ChaineGROUPBY.Append(", ").Append(DataSet.Tables(0).Rows(Indice1)("WHERE"))
                        End If
                    End If
                End If

            Next
        End If

        'On rajoute les select des primary Key pour les inclure au GROUP BY


        Dim Chaine2 As New StringBuilder

        If Not SELECT1 = "" Then
            Chaine2.Append("SELECT ").Append(Chaine).Append(SELECT1).Append(" ").Append(ChaineSELECT).Append(" ").Append(FROM).Append(" ").Append(WHERE1)
        Else
            Chaine2.Append("SELECT ").Append(Chaine).Append(Mid$(ChaineSELECT.ToString, 2)).Append(" ").Append(FROM).Append(" ").Append(WHERE1)
        End If


        'Gestion du where
        Dim ChaineWHERE As New StringBuilder

        Dim indice2 As Integer
        Dim IsHAVING, isFirstHaving, premierElement As Boolean

        If Not Filtre Is Nothing Then


            isFirstHaving = True
            premierElement = True

            ' Un filtre par colonne de la grille (ouverture par numéro) les suit dans l'ordre. Le filtre
            ' d'une liste a une valeur par colonne visible : d'abord celles de SELECT1 (les clés ID* y sont
            ' cachées, sauf quand toutes les colonnes sont envoyées), puis celles de la grille ; chacun
            ' filtre sur l'expression de la colonne sous laquelle il est saisi.
            Dim Toutes As New List(Of String), Propres As New List(Of String)
            For Each Champ As String In RegularExpressions.Regex.Split(SELECT1, ",(?![^(]*\))")
                If Champ.Trim = "" OrElse Filtre.Length <= DataSet.Tables(0).Rows.Count Then Continue For
                Toutes.Add(RegularExpressions.Regex.Replace(Champ, "\s+AS\s+\w+\s*$", "", RegularExpressions.RegexOptions.IgnoreCase).Trim)
                If Not UCase(RegularExpressions.Regex.Match(Champ, "(\w+)\s*$").Groups(1).Value) Like "ID*" Then Propres.Add(Toutes(Toutes.Count - 1))
            Next
            If Filtre.Length - DataSet.Tables(0).Rows.Count = Toutes.Count Then Propres = Toutes

            'Gestion des filtres dans la requête
            For indice2 = 0 To Filtre.GetUpperBound(0)
                If Not Filtre(indice2) = "" Then
                    Dim Colonne As String = If(indice2 < Propres.Count, Propres(indice2), CStr(DataSet.Tables(0).Rows(indice2 - Propres.Count)("WHERE")))

                    IsHAVING = Mid$(Colonne, 1, 4) = "SUM("

                    If IsHAVING Then
                        If isFirstHaving Then
                            'Cas des conditions du Having
                            ChaineWHERE.Append(" HAVING ").Append(Colonne).Append(Filtre(indice2))
                            isFirstHaving = False
                        Else
                            'reprise du having
                            ChaineWHERE.Append(" AND ").Append(Colonne).Append(Filtre(indice2))
                        End If

                    Else
                        If Not WHERE1 = "" Then
                            Chaine2.Append(" AND ").Append(Colonne).Append(Filtre(indice2))
                        Else
                            If premierElement Then
                                Chaine2.Append(" WHERE ").Append(Colonne).Append(Filtre(indice2))
                                premierElement = False
                            Else
                                Chaine2.Append(" AND ").Append(Colonne).Append(Filtre(indice2))
                            End If
                        End If
                    End If


                End If
            Next
        End If


        'SQL Methode status
        If Not HAVING = "" Then
            If ChaineWHERE.Length = 0 Then
                ChaineWHERE.Append(" HAVING ").Append(HAVING)
            Else
                ChaineWHERE.Append(" AND ").Append(HAVING)
            End If
        End If


        If Not GROUPBY = "" Then

            If Not SELECT1 = "" AndAlso InStr(SELECT1, " AS ", CompareMethod.Text) = 0 Then
                Chaine2.Append(" ").Append(GROUPBY).Append(ChaineGROUPBY).Append(", ").Append(SELECT1)
            Else
                Chaine2.Append(" ").Append(GROUPBY).Append(ChaineGROUPBY)
            End If

        End If

        Chaine2.Append(ChaineWHERE.ToString)
        Chaine2.Append(" ").Append(ChaineORDERBY)

        If Not ORDERBY = "" Then Chaine2.Append(" ").Append(ORDERBY)

        DataSet = Nothing

        Return Chaine2.ToString

    End Function


    ''' <summary>
    ''' 	Retourne la conversion de devise d'un montant en fonction  d'un taux de change
    ''' </summary>
    ''' 	<param name="Valeur">Somme à convertir</param>
    ''' 	<param name="IDDeviseDepart">ID de la devise de départ</param>
    ''' 	<param name="IDDeviseArrivee">ID de la devise d'arriver</param>
    ''' 	<param name="TauxChange">Table des taux de change utilisée</param>
    ''' 	<param name="TauxSecurite">Utilisation ou non du taux de sécurité, par défaut si omis, l'utilisation du taux de sécurité est utilisé</param>
    ''' <remarks>TauxChange doit contenir : IDDEVISE, TAUX et TAUXSECU</remarks>
    Public Function ConversionDevise(ByVal Valeur As Decimal, ByVal IDDeviseDepart As Integer, ByVal IDDeviseArrivee As Integer, ByRef TauxChange As DataTable,
                    Optional ByVal TauxSecurite As Boolean = True, Optional ByVal ExchangeRate As Boolean = False) As Decimal

        Dim Deviseventevaluee, DeviseAVirerEvaluee As Decimal
        Dim DeviseAVirerSecu, DeviseventeSecu As Decimal
        Dim Indice As Integer

        If Not IDDeviseDepart = IDDeviseArrivee Then

            'Calcul des devises
            For Indice = 0 To TauxChange.Rows.Count - 1

                'Récupération de la devise de vente
                If TauxChange.Rows(Indice)("IDDEVISE") = IDDeviseDepart Then


                    If Not TypeOf TauxChange.Rows(Indice)("TAUX") Is DBNull Then Deviseventevaluee = TauxChange.Rows(Indice)("TAUX")
                    If TauxSecurite AndAlso Not TypeOf TauxChange.Rows(Indice)("TAUXSECU") Is DBNull Then
                        DeviseventeSecu = TauxChange.Rows(Indice)("TAUXSECU")
                    End If

                End If

                'Récupération de la devise de facturation
                If TauxChange.Rows(Indice)("IDDEVISE") = IDDeviseArrivee Then
                    If Not TypeOf TauxChange.Rows(Indice)("TAUX") Is DBNull Then DeviseAVirerEvaluee = TauxChange.Rows(Indice)("TAUX")
                    If TauxSecurite AndAlso Not TypeOf TauxChange.Rows(Indice)("TAUXSECU") Is DBNull Then
                        DeviseAVirerSecu = TauxChange.Rows(Indice)("TAUXSECU")
                    End If

                End If
            Next

            'Si les devises renvoyées sont 0, les devises n'existe pas dans la table
            If Deviseventevaluee = 0 Or DeviseAVirerEvaluee = 0 Then

                Return 0

            Else
                If ExchangeRate Then

                    Return ((1 / Deviseventevaluee) * (1 + DeviseventeSecu)) * DeviseAVirerEvaluee * (1 + DeviseAVirerSecu)
                Else
                    Return ((Valeur / Deviseventevaluee) * (1 + DeviseventeSecu)) * DeviseAVirerEvaluee * (1 + DeviseAVirerSecu)
                End If

            End If


        Else
            Return Valeur
        End If
    End Function

    ''' <summary>
    ''' Retourne la quantité convertie dans l'UOM de référence.
    ''' </summary>
    ''' <param name="Qte">Quantité à convertir</param>
    ''' <param name="IDPN">ID ProductionNode</param>
    ''' <param name="IDUOM">ID de l'Unit Of Measurement d'où est issue la conversion</param>
    ''' <returns><c>Decimal</c> Apnpel est converti dans l'UOM de référence</returns>
    ''' <remarks>Aucun changement sera effectué si l'ProductionNode n'est pas valide</remarks>
    Public Function ConvertQteUOMRef(ByVal Qte As Decimal, ByVal IDPN As Integer, ByVal IDUOM As Integer) As Decimal
        Dim req As String
        Dim ValeurConversion As Decimal
        req = "SELECT VALEUR FROM UOMPN WHERE IDUOM = " & IDUOM & " AND IDREF = " & IDPN

        ValeurConversion = Me.Converter.ConvertDBNull(Me.dbAccess.executeRequeteSelectUnique(req, -1), 0)


        If ValeurConversion Then
            Return Math.Round(100 * CDbl(Qte) / CDbl(ValeurConversion)) / 100
        Else
            Return (Qte)
        End If
    End Function

    ''' <summary>
    ''' Retourne la quantité convertie dans l'UOM de l'UOM donnée.
    ''' </summary>
    ''' <param name="Qte">Quantité à convertir</param>
    ''' <param name="IDPN">ID de l'Operator/ProductionNode</param>
    ''' <param name="IDUOM">ID de l'Unit Of Measurement d'où est issue la conversion</param>
    ''' <returns><c>Decimal</c>est converti dans l'UOM de référence</returns>
    ''' <remarks>Aucun changement sera effectué si l'Operator/ProductionNode n'est pas valide</remarks>
    Public Function ConvertQteUOMOther(ByVal Qte As Decimal, ByVal IDPN As Integer, ByVal IDUOM As Integer) As Decimal
        Dim req As String
        Dim ValeurConversion As Decimal


        req = "SELECT VALEUR FROM UOMPN WHERE IDUOM = " & IDUOM & " AND IDREF = " & IDPN

        ValeurConversion = Me.Converter.ConvertDBNull(Me.dbAccess.executeRequeteSelectUnique(req, -1), 0)

        If ValeurConversion Then
            Return Qte * ValeurConversion
        Else
            Return Qte
        End If
    End Function

    ''' <summary>
    ''' Retourne le prix unitaire en fonction de l'Unit of Measurement de référence.
    ''' </summary>
    ''' <param name="Prix">Prix unitaire</param>
    ''' <param name="IDPN">ID de l'Operator/ProductionNode</param>
    ''' <param name="IDUOMV">ID de l'Unit Of Measurement associée au prix</param>
    ''' <param name="IDUOM">ID de l'Unit Of Measurement de base</param>
    ''' <returns><c>Decimal</c>Prix unitaire dans l'UOM de base</returns>
    ''' <remarks></remarks>
    Public Function ConvertPrixUOMRef(ByVal Prix As Decimal, ByVal IDPN As Integer, ByVal IDUOMV As Integer, ByVal IDUOM As Integer) As Decimal
        Dim reqUOMV As String
        Dim reqUOM As String
        Dim ValeurConversionUOMV As Decimal
        Dim ValeurConversionUOM As Decimal


        'Recupere la conversion de l'UOM de base
        reqUOMV = "SELECT VALEUR FROM UOMPN WHERE IDUOM = " & IDUOMV & " AND IDREF = " & IDPN
        ValeurConversionUOMV = Me.Converter.ConvertDBNull(Me.dbAccess.executeRequeteSelectUnique(reqUOMV, -1), 0)

        'Récupère la conversion de l'UOM de référence
        reqUOM = "SELECT VALEUR FROM UOMPN WHERE IDUOM = " & IDUOM & " AND IDREF = " & IDPN
        ValeurConversionUOM = Me.Converter.ConvertDBNull(Me.dbAccess.executeRequeteSelectUnique(reqUOM, -1), 0)

        If ValeurConversionUOMV AndAlso ValeurConversionUOM Then
            Return Prix / ValeurConversionUOM * ValeurConversionUOMV
        Else
            Return Prix
        End If
    End Function


    Private Shared Function DatePure(ByVal d As Date)

        Return New Date(d.Year, d.Month, d.Day)
    End Function

    ''' <summary>
    ''' Retourne la date de fin en ajoutant le nombre de jours ouvrables sépcifiés
    ''' </summary>
    ''' <param name="NbJourOuvrable">Nombre de jours à ajouter</param>
    ''' <param name="datedepart">Date de départ</param>
    ''' <returns><c>Date</c> : date d'arrivée</returns>
    ''' <remarks></remarks>
    Public Shared Function DATEADD_NBJOUROUVRABLE(ByVal NbJourOuvrable As Integer, ByVal datedepart As Date) As Date

        Dim jourDepart As Integer


        Dim nbJourOuvre As Integer
        Dim nbSamedi As Integer
        'Gestion des différents cas d'entrées
        If NbJourOuvrable <= 0 Then
            Return datedepart
        Else
            'À ce niveau on s'assure d'avoir un entier strictement positif
            Debug.Assert(NbJourOuvrable > 0)
        End If


        jourDepart = (datedepart.DayOfWeek - 1) Mod 7

        nbSamedi = Math.Floor((NbJourOuvrable + jourDepart) / 5)
        nbJourOuvre = NbJourOuvrable + nbSamedi * 2

        Return datedepart.AddDays(nbJourOuvre)

    End Function

    ''' <summary>
    ''' Retourne le nombre de jours ouvrable entre deux dates, samedi et dimanche exclus
    ''' </summary>
    ''' <param name="date1">Date de départ</param>
    ''' <param name="date2">Date d'arrivée</param>
    ''' <returns><c>Integer</c> : Nombre de jours ouvrables</returns>
    ''' <remarks>Ne prend pas en compte les Joursfériés</remarks>

    Public Shared Function DATEDIFF_NBJOUROUVRABLE(ByVal date1 As Date, ByVal date2 As Date) As Integer

        Dim nbJourHorsOuvre As Integer
        Dim nbjour As Integer

        Dim jour1 As Integer
        Dim jour2 As Integer

        date1 = DatePure(date1)
        date2 = DatePure(date2)

        'Calcule la différence entre les deux dates
        nbjour = date2.Subtract(date1).Days

        'On s'assure d'avoir un nombre de jours strictement positif
        If nbjour <= 0 Then
            Return 0
        Else
            Debug.Assert(nbjour > 0)
        End If

        jour1 = (date1.DayOfWeek - 1) Mod 7
        jour2 = (date2.DayOfWeek + 6) Mod 7

        nbJourHorsOuvre = Math.Floor((nbjour + jour1) / 7)

        nbjour = nbjour - nbJourHorsOuvre * 2

        'On retire 1 si le jour d'arrivée est le dimanche

        If jour2 = 6 Then nbjour = nbjour - 1

        Return nbjour

    End Function

End Class
