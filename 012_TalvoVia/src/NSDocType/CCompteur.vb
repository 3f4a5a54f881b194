Imports TalvoVia.NSDocType
Imports System.Text
Imports DRADEREX_DBTools

Namespace NSDocType
    ''' <summary>
    ''' Des compteurs sont déclarés pour chaque format de document est sont où
    ''' seront utilisable. Les éléments repris par les compteurs sont identiques à
    ''' ceux qui peuvent être utilisés pour la déclaration des formats de document.
    ''' </summary>
    ''' <remarks></remarks>
    <Serializable()> Public Class CCompteur

#Region "Déclarations"

        ''' <summary>
        ''' Rang is written to RANG on save. When a format loads, Rang is instead set to the
        ''' counter's position in RANG order, so stored ranks 2, 5, 9 come back as 0, 1, 2.
        ''' </summary>
        Public IDCompteur As Integer
        Public IDTypeCompteur As Integer
        Public TypeCompteur As TypeDeCompteur 'Type de compteur (ou nature de la suite de caractères)
        Public Rang As Integer    'Rang du compteur dans le format... On l'utilise pour l'affichage et l'enregistrement (!)
        ''' <summary>
        ''' Texte is written to both VALEURINIT and VALEUR for FreeText counters. The other types
        ''' ignore it.
        ''' </summary>
        Public Texte As String    'Suite de caractères (composant statique) repris telle quelle dans le nom du fichier
        ''' <summary>
        ''' For NumericCounter and NumericField, Min is written to VALEURINIT, and to VALEUR except
        ''' when an existing NumericCounter is updated.
        ''' </summary>
        Public Min As Integer          ' Valeur initiale du compteur/Valeur du champs. Utilisé aussi comme valeur min pour les compteur de classe NumericCounter
        Public Increment As Integer    'Incrément du compteur
        ''' <summary>
        ''' NbDigit is written only for NumericCounter and NumericField rows. FreeText rows never
        ''' set NBDIGIT.
        ''' </summary>
        Public NbDigit As Integer      'Nombre de digits en sortie. Utilisé uniquement pour les types disposant d'une valeur minimum.

        ''' <summary>
        ''' Replaced through setAccesBD. CFormat passes its own connection to every counter before
        ''' saving it, so counters and format share one connection.
        ''' </summary>
        Private dbAccess As New DRADEREX_DBTools.CDBAccess ' Connexion à la base de données
        Private Tool As New CTools

#End Region

#Region "Accès aux propriétés"

        ''' <summary>
        ''' Must be called before save, since every branch of save queries dbAccess.
        ''' </summary>
        Public Sub setAccesBD(ByVal dbAccess As DRADEREX_DBTools.CDBAccess)
            Me.dbAccess = dbAccess
        End Sub

#End Region

#Region "Méthodes"

#Region "Sauver"
        ''' <summary>
        ''' Enregistrer un compteur associé a un format de document
        ''' </summary>
        ''' <param name="IDFormat">ID du format associé au compteur</param>
        ''' <param name="IDUser">ID de l'utilisateur qui procède à l'enregistrement</param>
        ''' <remarks></remarks>
        Public Sub save(ByVal IDFormat As Integer, ByVal IDUser As Integer)
            ' Le compteur doit être stocké et présenté de façon différentes suivant son type

            If TypeCompteur <> CCompteur.TypeDeCompteur.Aucun Then
                ' In each branch, whether a row with IDCompteur exists decides between UPDATE and
                ' INSERT. IDFormat is used only on INSERT, so an update never moves a counter to
                ' another format.
                With Me
                    Select Case .TypeCompteur
                        Case CCompteur.TypeDeCompteur.FreeText

                            ' Le type de compteur est free text (un champs texte simple)
                            If dbAccess.executeRequeteSelectUnique("SELECT 1 FROM FORMATTYPECOMPTEUR WHERE IDFORMATTYPECOMPTEUR = " & .IDCompteur) Then
                                Dim requete As New StringBuilder

                                ' Double quotes inside Texte are doubled so the text stays within
                                ' the quoted literal: a"b is written as "a""b".
                                requete.Append("UPDATE FORMATTYPECOMPTEUR SET VALEURINIT = " & Chr(34) & Replace(.Texte, Chr(34), Chr(34) & Chr(34)))
                                requete.Append(Chr(34) & ", VALEUR = " & Chr(34) & Replace(.Texte, Chr(34), Chr(34) & Chr(34)))
                                requete.Append(Chr(34) & ", RANG = " & .Rang)
                                requete.Append(", [USER] = " & IDUser)
                                ' Now is appended as text in a fixed format that does not depend on
                                ' the culture, between double quotes.
                                requete.Append(", DATE = " & Chr(34)).Append(Now.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture))
                                requete.Append(Chr(34) & " WHERE FORMATTYPECOMPTEUR.IDFORMATTYPECOMPTEUR = ")
                                requete.Append(.IDCompteur)

                                dbAccess.executeRequeteAction(requete.ToString)
                            Else
                                ' The ID tool must use the same connection before it hands out the
                                ' next free identifier.
                                Tool.setAccesBD(dbAccess)
                                ' A counter with no row gets a new identifier, which replaces
                                ' IDCompteur on this object.
                                .IDCompteur = Tool.getFirstID("FORMATTYPECOMPTEUR", "IDFORMATTYPECOMPTEUR")

                                Dim requete As New StringBuilder
                                requete.Append("INSERT INTO FORMATTYPECOMPTEUR(IDFORMATTYPECOMPTEUR, IDFORMAT, IDTYPECOMPTEUR, VALEURINIT, VALEUR, RANG, [USER], DATE) VALUES(")
                                requete.Append(.IDCompteur)
                                requete.Append(", " & IDFormat)
                                requete.Append(", " & .IDTypeCompteur)
                                requete.Append(", " & Chr(34) & Replace(.Texte, Chr(34), Chr(34) & Chr(34)))
                                requete.Append(Chr(34) & ", " & Chr(34) & Replace(.Texte, Chr(34), Chr(34) & Chr(34)))
                                requete.Append(Chr(34) & ", " & .Rang)
                                requete.Append(", " & IDUser)
                                requete.Append(", " & Chr(34)).Append(Now.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture))
                                requete.Append(Chr(34) & ")")

                                dbAccess.executeRequeteAction(requete.ToString)
                            End If

                            Exit Select

                        Case CCompteur.TypeDeCompteur.NumericCounter

                            ' Le type de compteur est Numeric Counter (compteur incrémental)
                            If dbAccess.executeRequeteSelectUnique("SELECT 1 FROM FORMATTYPECOMPTEUR WHERE IDFORMATTYPECOMPTEUR = " & .IDCompteur) Then
                                Dim requete As New StringBuilder

                                ' VALEURINIT also receives the free text of FreeText counters, so
                                ' Min is written here as a quoted literal.
                                requete.Append("UPDATE FORMATTYPECOMPTEUR SET VALEURINIT = " & Chr(34) & .Min)
                                ' The current value VALEUR is left as it is, so numbers already
                                ' issued are not handed out again when the format is saved.
                                requete.Append(Chr(34))
                                requete.Append(", INCREMENT = " & .Increment)
                                requete.Append(", NBDIGIT = " & .NbDigit)
                                requete.Append(", RANG = " & .Rang)
                                requete.Append(", [USER] = " & IDUser)
                                requete.Append(", DATE = " & Chr(34)).Append(Now.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture))
                                requete.Append(Chr(34) & " WHERE FORMATTYPECOMPTEUR.IDFORMATTYPECOMPTEUR = ")
                                requete.Append(.IDCompteur)

                                dbAccess.executeRequeteAction(requete.ToString)
                            Else
                                ' Same identifier rule as FreeText: IDCompteur is overwritten with
                                ' the new ID.
                                Tool.setAccesBD(dbAccess)
                                .IDCompteur = Tool.getFirstID("FORMATTYPECOMPTEUR", "IDFORMATTYPECOMPTEUR")

                                Dim requete As New StringBuilder
                                requete.Append("INSERT INTO FORMATTYPECOMPTEUR(IDFORMATTYPECOMPTEUR, IDFORMAT, IDTYPECOMPTEUR, VALEURINIT, VALEUR, INCREMENT, NBDIGIT, RANG, [USER], DATE) VALUES(")
                                requete.Append(.IDCompteur)
                                requete.Append(", " & IDFormat)
                                requete.Append(", " & .IDTypeCompteur)
                                ' On insert, VALEURINIT and VALEUR both receive Min unquoted.
                                requete.Append(", " & .Min)
                                requete.Append(", " & .Min)
                                requete.Append(", " & .Increment)
                                requete.Append(", " & .NbDigit)
                                requete.Append(", " & .Rang)
                                requete.Append(", " & IDUser)
                                requete.Append(", " & Chr(34)).Append(Now.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture))
                                requete.Append(Chr(34) & ")")

                                dbAccess.executeRequeteAction(requete.ToString)
                            End If

                            Exit Select

                        Case CCompteur.TypeDeCompteur.NumericField

                            ' Le type de compteur est Numeric field (compteur défini par l'utilisateur).
                            If dbAccess.executeRequeteSelectUnique("SELECT 1 FROM FORMATTYPECOMPTEUR WHERE IDFORMATTYPECOMPTEUR = " & .IDCompteur) Then

                                Dim requete As New StringBuilder

                                requete.Append("UPDATE FORMATTYPECOMPTEUR SET VALEURINIT = " & Chr(34) & .Min)
                                requete.Append(Chr(34) & ", VALEUR = " & .Min)
                                ' INCREMENT is always 0 for a NumericField. The Increment member
                                ' is ignored for this type.
                                requete.Append(", INCREMENT = " & 0)
                                requete.Append(", NBDIGIT = " & .NbDigit)
                                requete.Append(", RANG = " & .Rang)
                                requete.Append(", [USER] = " & IDUser)
                                requete.Append(", DATE = " & Chr(34)).Append(Now.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture))
                                requete.Append(Chr(34) & " WHERE FORMATTYPECOMPTEUR.IDFORMATTYPECOMPTEUR = ")
                                requete.Append(.IDCompteur)

                                dbAccess.executeRequeteAction(requete.ToString)

                            Else

                                ' Same identifier rule as the other types.
                                Tool.setAccesBD(dbAccess)
                                .IDCompteur = Tool.getFirstID("FORMATTYPECOMPTEUR", "IDFORMATTYPECOMPTEUR")

                                Dim requete As New StringBuilder
                                requete.Append("INSERT INTO FORMATTYPECOMPTEUR(IDFORMATTYPECOMPTEUR, IDFORMAT, IDTYPECOMPTEUR, VALEURINIT, VALEUR, INCREMENT, NBDIGIT, RANG, [USER], DATE) VALUES(")
                                requete.Append(.IDCompteur)
                                requete.Append(", " & IDFormat)
                                requete.Append(", " & .IDTypeCompteur)
                                requete.Append(", " & .Min)
                                requete.Append(", " & .Min)
                                ' Increment is ignored here as well; 0 is stored.
                                requete.Append(", " & 0)
                                requete.Append(", " & .NbDigit)
                                requete.Append(", " & .Rang)
                                requete.Append(", " & IDUser)
                                requete.Append(", " & Chr(34)).Append(Now.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture))
                                requete.Append(Chr(34) & ")")

                                dbAccess.executeRequeteAction(requete.ToString)

                            End If

                            Exit Select
                    End Select
                End With
            Else

                ' Le type de compteur est aucun : suppression du compteur dans la base de données
                Dim requete As New StringBuilder
                ' Setting TypeCompteur to Aucun is how a counter is removed. The row is deleted by
                ' IDCompteur alone, and IDFormat is not used.
                requete.Append("DELETE FROM FORMATTYPECOMPTEUR WHERE IDFORMATTYPECOMPTEUR = " & Me.IDCompteur)
                dbAccess.executeRequeteAction(requete.ToString)

            End If

        End Sub
#End Region

#End Region

#Region "Types de compteurs"
        ''' <summary>
        ''' CFormat.getInfos maps the TYPECOMPTEUR labels BD_FreeText, BD_NumericCounter and
        ''' BD_NumericField to values 1 to 3. Aucun is never loaded from the database.
        ''' IDTypeCompteur is kept separately and is not derived from this enum.
        ''' </summary>
        Public Enum TypeDeCompteur
            ''' <summary>Type de compteur inconnu : pas de valeur</summary>
            Aucun = 0
            ''' <summary>Type de compteur : données alphanumérique manuelle</summary>
            FreeText = 1
            ''' <summary>Type de compteur : compteur numérique</summary>
            NumericCounter = 2
            ''' <summary>Type de compteur : entier défini par l'utilisateur</summary>
            NumericField = 3
            ' Names used by the client, on the values above where they mean the same.
            TexteLibre = FreeText
            CompteurNumerique = NumericCounter
            ChampNumerique = NumericField
        End Enum
#End Region

    End Class
End Namespace
