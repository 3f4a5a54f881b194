Imports TalvoVia.NSDocType
Imports System.Text
Imports DRADEREX_DBTools
Imports System.Collections

Namespace NSDocType
    ''' <summary>
    ''' Définit le format de stockage d'un document dans l'arborescence. Le système ECMS est fort efficace pour stocker de grosses volumétries.
    ''' Il suffit de définir un format pour les noms des documents ainsi qu'un format de stockage sur le FTP pour que ECMS rebalance et injecte
    ''' automatiquement les documents. Il ne reste plus qu'à effectuer les recherches à l'aide de ECMS.
    ''' Les FORMAT de documents sont utilisés afin de :
    ''' <ol>
    ''' <li>Générer automatiquement les noms des documents qui seront verrouillés afin de garantir leur unicité.</li>
    ''' <li>Et de garantir que les documents verrouillés sont bien nommés afin qu'on puisse les retrouver.</li>
    ''' </ol>
    ''' Aucun document ne peut être généré et transmis à E-Contract Management System s'il ne possède pas un format correctement documenté.
    ''' </summary>
    <Serializable()> Public Class CFormat

#Region "Declarations"

        ' Identifiant unique du format
        Public IDFormat As Integer

        ' Identifiant unique du type de document
        Public IDTypeDoc As Integer

        ' Identifiant unique du sous type de document
        Public IDSousTypeDoc As Integer

        ' Identifiant unique du site ayant défini le format
        Public IDSite As Integer

        ' Libellé du format de document (pour l'utilisateur)
        Public Nom As String

        ' Compteurs venant compléter le format
        Public Compteurs() As CCompteur

        'Indicateur permettant de savoir si le format est un format par défaut
        Public Defaut As Boolean

        ' Connexion à la base de données
        <System.NonSerialized()> Private dbAccess As New CDBAccess

        ' Outils entrant dans la composition de cette classe
        Private Tool As New CTools
        ''' <summary>
        ''' ConvertDBNull returns the given default when a column holds DBNull.
        ''' </summary>
        Private Converter As New CConvert

#End Region

#Region "Accès aux propriétés"

        ''' <summary>
        ''' dbAccess is NonSerialized, so after deserialization it is Nothing until this is called
        ''' again.
        ''' </summary>
        Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
            Me.dbAccess = dbAccess
        End Sub

#End Region

#Region "Methodes"

        ' Récuperer les informations de base correspondant au format et à ses éléments constitutifs
        Public Sub getInfos()

            ' The INNER JOIN on FORMATTYPECOMPTEUR means a format without counters returns no
            ' rows. In that case nothing is loaded and every member keeps its previous value.
            Dim ds As New DataSet
            Dim requete As New StringBuilder

            requete.Append("SELECT FORMAT.IDTYPEDOC, FORMAT.IDSITE, FORMAT.LIBELLE, FORMAT.IDSOUSTYPEDOC, FORMAT.DEFAUT, FORMATTYPECOMPTEUR.IDFORMATTYPECOMPTEUR, FORMATTYPECOMPTEUR.VALEURINIT, FORMATTYPECOMPTEUR.INCREMENT, FORMATTYPECOMPTEUR.NBDIGIT, TYPECOMPTEUR.LIBELLE AS TYPECOMPTEUR")
            requete.Append(" FROM FORMAT INNER JOIN FORMATTYPECOMPTEUR ON FORMATTYPECOMPTEUR.IDFORMAT = FORMAT.IDFORMAT")
            requete.Append(" INNER JOIN TYPECOMPTEUR ON TYPECOMPTEUR.IDTYPECOMPTEUR = FORMATTYPECOMPTEUR.IDTYPECOMPTEUR")
            ' IDFormat must be set before calling.
            requete.Append(" WHERE FORMAT.IDFORMAT = ").Append(Me.IDFormat)
            requete.Append(" ORDER BY FORMATTYPECOMPTEUR.RANG ASC")

            ds = dbAccess.executeRequeteSelect(requete.ToString)

            If ds.Tables(0).Rows.Count > 0 Then

                ' Nom du format
                Nom = Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item("LIBELLE"), String.Empty)

                ' Type de document
                IDTypeDoc = Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDTYPEDOC"), 0)

                ' Sous type de document
                IDSousTypeDoc = Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDSOUSTYPEDOC"), 0)

                ' Site d'origine
                IDSite = Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDSITE"), 0)

                ' Le format a-t-il été défini comme format par défaut
                Defaut = Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item("DEFAUT"), False)

                'récupérer les informations sur les compteurs
                ReDim Compteurs(ds.Tables(0).Rows.Count - 1)

                ' The format columns repeat on every row, which is why they are read from row 0
                ' only.
                For i As Integer = 0 To ds.Tables(0).Rows.Count - 1

                    Compteurs(i) = New CCompteur
                    Compteurs(i).IDCompteur = Converter.ConvertDBNull(ds.Tables(0).Rows(i).Item("IDFORMATTYPECOMPTEUR"), 0)
                    ' Rang comes from row order, not from the stored RANG, so the next save writes
                    ' ranks 0..n-1 with no gaps.
                    Compteurs(i).Rang = i

                    ' A label outside these three leaves TypeCompteur at Aucun, and saving that
                    ' counter would delete its row. IDTypeCompteur is not read back; it only
                    ' matters on insert, and loaded counters already have rows.
                    Select Case ds.Tables(0).Rows(i).Item("TYPECOMPTEUR")

                        Case "BD_FreeText"
                            Compteurs(i).TypeCompteur = CCompteur.TypeDeCompteur.FreeText
                            Compteurs(i).Texte = Converter.ConvertDBNull(ds.Tables(0).Rows(i).Item("VALEURINIT"), String.Empty)

                        Case "BD_NumericCounter"
                            Compteurs(i).TypeCompteur = CCompteur.TypeDeCompteur.NumericCounter
                            Compteurs(i).Min = Converter.ConvertDBNull(ds.Tables(0).Rows(i).Item("VALEURINIT"), 0)
                            Compteurs(i).Increment = Converter.ConvertDBNull(ds.Tables(0).Rows(i).Item("INCREMENT"), 0)
                            Compteurs(i).NbDigit = Converter.ConvertDBNull(ds.Tables(0).Rows(i).Item("NBDIGIT"), 0)

                        Case "BD_NumericField"
                            Compteurs(i).TypeCompteur = CCompteur.TypeDeCompteur.NumericField
                            Compteurs(i).Min = Converter.ConvertDBNull(ds.Tables(0).Rows(i).Item("VALEURINIT"), 0)
                            Compteurs(i).Increment = Converter.ConvertDBNull(ds.Tables(0).Rows(i).Item("INCREMENT"), 0)
                            Compteurs(i).NbDigit = Converter.ConvertDBNull(ds.Tables(0).Rows(i).Item("NBDIGIT"), 0)

                    End Select

                Next

            End If

            ds = Nothing

        End Sub

#Region "Sauver"

        Public Sub save(ByVal IDUser As Integer)
            ' The duplicate check covers every existing format, including one previously saved from this object.
            ' Names must be unique across all formats, whatever their type or site.
            If NomExiste() Then
                Throw New DuplicateNameException
            Else

                ' Récupérer l'identifiant unique pour le Format
                Tool.setAccesBD(dbAccess)
                ' save always inserts a new row. A previous IDFormat on the object is overwritten.
                Me.IDFormat = Tool.getFirstID("FORMAT", "IDFORMAT")

                ' Enregistrement du format
                Dim requete As New StringBuilder
                requete.Append("INSERT INTO FORMAT(IDFORMAT, IDSITE, LIBELLE, IDTYPEDOC, IDSOUSTYPEDOC, DEFAUT, [USER], DATE) VALUES(")
                requete.Append(Me.IDFormat)
                requete.Append(", " & Me.IDSite)
                requete.Append(", " & Chr(34) & Replace(Me.Nom, Chr(34), Chr(34) & Chr(34)))
                requete.Append(Chr(34) & ", " & Me.IDTypeDoc)
                requete.Append(", " & Me.IDSousTypeDoc)
                ' Convert.ToSingle(Boolean) gives 1 or 0, which is what DEFAUT receives.
                requete.Append(", ").Append(Convert.ToSingle(Me.Defaut))
                requete.Append(", " & IDUser)
                requete.Append(", " & Chr(34)).Append(Now.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture))
                requete.Append(Chr(34) & ")")

                dbAccess.executeRequeteAction(requete.ToString)

                'Sauver les compteurs s'ils ne sont pas vides...
                If Compteurs IsNot Nothing Then
                    ' Counters are saved after the format row exists. New counters are inserted
                    ' under the new IDFormat.
                    For i As Integer = 0 To Compteurs.GetUpperBound(0)
                        Compteurs(i).setAccesBD(dbAccess)
                        Compteurs(i).save(Me.IDFormat, IDUser)
                    Next
                End If

                'dans le cas où le format serait le format par défaut, modifier la propriété "DEFAUT" des autres formats
                If Defaut Then
                    ' A sub-type of -1 means the format covers the whole document type. Every
                    ' other format of that type, whatever its sub-type or site, loses DEFAUT.
                    ' Otherwise only formats with the same sub-type and site are cleared.
                    If IDSousTypeDoc = -1 Then
                        dbAccess.executeRequeteAction("UPDATE FORMAT SET DEFAUT = 0 WHERE IDTYPEDOC = " & IDTypeDoc & " AND IDFORMAT <> " & IDFormat)
                    Else
                        dbAccess.executeRequeteAction("UPDATE FORMAT SET DEFAUT = 0 WHERE IDSOUSTYPEDOC = " & IDSousTypeDoc & " AND IDSITE = " & IDSite & " AND IDFORMAT <> " & IDFormat)
                    End If
                End If

            End If
        End Sub

#End Region

#Region "Modifier"

        ''' <summary>
        ''' Overwrites every format column for IDFormat. Each counter is then updated, inserted, or
        ''' deleted when its type is Aucun.
        ''' </summary>
        Public Sub modify(ByVal IDUser As Integer)

            ' The current IDFormat is excluded, so keeping the same name passes the check.
            If DejaPresent() Then
                Throw New DuplicateNameException
            Else

                ' Modification du Format
                Dim requete As New StringBuilder
                requete.Append("UPDATE FORMAT SET LIBELLE = " & Chr(34) & Replace(Me.Nom, Chr(34), Chr(34) & Chr(34)))
                requete.Append(Chr(34) & ", IDSITE = " & Me.IDSite)
                requete.Append(", IDTYPEDOC = " & Me.IDTypeDoc)
                requete.Append(", IDSOUSTYPEDOC = " & Me.IDSousTypeDoc)
                requete.Append(", DEFAUT = ").Append(Convert.ToSingle(Me.Defaut))
                requete.Append(", [USER] = " & IDUser)
                requete.Append(", DATE = " & Chr(34)).Append(Now.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture))
                requete.Append(Chr(34) & " WHERE IDFORMAT = " & Me.IDFormat)
                dbAccess.executeRequeteAction(requete.ToString)

                'Sauver les compteurs
                If Compteurs IsNot Nothing Then
                    For i As Integer = 0 To Compteurs.GetUpperBound(0)
                        Compteurs(i).setAccesBD(dbAccess)
                        Compteurs(i).save(Me.IDFormat, IDUser)
                    Next
                End If

                'dans le cas où le format serait le format par défaut, modifier la propriété "DEFAUT" des autres formats
                If Defaut Then
                    If IDSousTypeDoc = -1 Then
                        dbAccess.executeRequeteAction("UPDATE FORMAT SET DEFAUT = 0 WHERE IDTYPEDOC = " & IDTypeDoc & " AND IDFORMAT <> " & IDFormat)
                    Else
                        ' Unlike save, this also clears DEFAUT on formats with sub-type -1 for the
                        ' same document type and site.
                        dbAccess.executeRequeteAction("UPDATE FORMAT SET DEFAUT = 0 WHERE (IDSOUSTYPEDOC = " & IDSousTypeDoc & " OR (IDSOUSTYPEDOC = -1 AND IDTYPEDOC = " & IDTypeDoc & ")) AND IDSITE = " & IDSite & " AND IDFORMAT <> " & IDFormat)
                    End If
                End If
            End If
        End Sub

#End Region

#Region "Supprimer"

        ''' <summary>
        ''' Suppression du format
        ''' </summary>
        ''' <returns>Un ArrayList qui correspond aux libellés des objets utilisant ce format.
        ''' Si la suppression a été réalisée avec succès, la valeur retournée est Nothing.</returns>
        ''' <remarks></remarks>
        Public Function delete() As ArrayList

            ' DejaUtilise returns the labels of objects that still refer to this format. Any entry
            ' blocks the deletion.
            Tool.setAccesBD(dbAccess)
            ' vérifier que le format ne possède pas d'éléments liés
            Dim AL As New ArrayList
            AL = Tool.DejaUtilise(Me.IDFormat, "FORMAT")

            If AL.Count > 0 Then

                ' The caller receives the blocking labels, and nothing is deleted.
                Return AL

            Else

                'Supprimer les types de compteur attachés au format
                dbAccess.executeRequeteAction("DELETE FROM FORMATTYPECOMPTEUR WHERE IDFORMAT = " & Me.IDFormat)

                'Supprimer le format
                dbAccess.executeRequeteAction("DELETE FROM FORMAT WHERE IDFORMAT = " & Me.IDFormat)

                ' Success returns Nothing, not an empty list, so callers test for Nothing.
                Return Nothing

            End If

        End Function

#End Region
#End Region

#Region "Check si deja present"
        ''' <summary>
        ''' Any non-zero result counts as a match on another format's name. Comparison is by exact
        ''' LIBELLE text, as the database compares it.
        ''' </summary>
        Private Function DejaPresent() As Boolean
            Dim Res As Integer
            Dim requete As New StringBuilder
            requete.Append("SELECT 1 FROM FORMAT WHERE FORMAT.LIBELLE = " & Chr(34) & Replace(Me.Nom, Chr(34), Chr(34) & Chr(34)))
            requete.Append(Chr(34) & " AND FORMAT.IDFORMAT <> " & Me.IDFormat)
            Res = dbAccess.executeRequeteSelectUnique(requete.ToString)
            Return Res <> 0
        End Function

        ''' <summary>
        ''' Any non-zero result counts as a match on an existing format's name.
        ''' </summary>
        Private Function NomExiste() As Boolean
            Dim Res As Integer
            Res = dbAccess.executeRequeteSelectUnique("SELECT 1 FROM FORMAT WHERE FORMAT.LIBELLE = " & Chr(34) & Replace(Me.Nom, Chr(34), Chr(34) & Chr(34)) & Chr(34))
            Return Res <> 0
        End Function

#End Region

    End Class
End Namespace
