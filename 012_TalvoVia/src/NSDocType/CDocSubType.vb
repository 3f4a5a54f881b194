Imports TalvoVia.NSDocType
Imports System.Text
Imports DRADEREX_DBTools
Imports System.Collections

Namespace NSDocType
    ''' <summary>
    ''' Classe créant les sous types de documents utilisés dans E-Contract Management System. Les sous types
    ''' de documents peuvent être définis par les utilisateurs.
    ''' </summary>
    <Serializable()> Public Class CDocSubType

#Region "Declarations"

        ''' <summary>
        ''' Must be set before getInfos, modify or delete.
        ''' </summary>
        Public IDSousTypeDoc As Integer     ' ID du sous type de doc dans la base de données
        Public Nom As String                ' Nom (libellé) du sous type de doc
        Public IDTypeDoc As Integer         ' ID du type de doc
        ''' <summary>
        ''' Stored as given. It is not checked here against the DEFAUT flags of FORMAT.
        ''' </summary>
        Public IDFormatDef As Integer       ' ID du format par defaut pour le sous-type de doc

        ' Connexion à la base de données
        <System.NonSerialized()> Private dbAccess As New CDBAccess

        ' Outil
        Private Tool As New CTools
        Private Converter As New CConvert

#End Region

#Region "accès aux propriétés"

        ''' <summary>
        ''' dbAccess is NonSerialized, so this must be called again after deserialization.
        ''' </summary>
        Public Sub setAccesBD(ByVal dbAccess As CDBAccess)
            Me.dbAccess = dbAccess
        End Sub

#End Region

#Region "Methodes"

        ''' <summary>
        ''' Charger les propriétés du sous type de document en fonction de son identifiant
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub getInfos()

            ' If no row matches IDSousTypeDoc, Nom, IDTypeDoc and IDFormatDef keep their previous
            ' values.
            Dim ds As New DataSet
            Dim requete As New StringBuilder

            requete.Append("SELECT SOUSTYPEDOC.IDSOUSTYPEDOC, SOUSTYPEDOC.IDTYPEDOC, SOUSTYPEDOC.IDFORMATDEF, SOUSTYPEDOC.LIBELLE ")
            requete.Append("FROM SOUSTYPEDOC ")
            requete.Append("WHERE IDSOUSTYPEDOC = " & Me.IDSousTypeDoc)

            ds = dbAccess.executeRequeteSelect(requete.ToString)

            If ds.Tables(0).Rows.Count > 0 Then

                'Nom du sous type de document
                Me.Nom = Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item("LIBELLE"), String.Empty)

                'Type de document duquel dépend ce sous type
                Me.IDTypeDoc = Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDTYPEDOC"), 0)

                'Format par defaut
                Me.IDFormatDef = Converter.ConvertDBNull(ds.Tables(0).Rows(0).Item("IDFORMATDEF"), 0)

            End If

            ds = Nothing

        End Sub

#Region "Enregistrer"

        ''' <summary>
        ''' Enregistrer un sous type de document
        ''' </summary>
        ''' <param name="IDUser">ID de l'utilisateur procédant à l'enregistrement</param>
        ''' <remarks></remarks>
        Public Sub save(ByVal IDUser As Integer)

            ' The check uses IDSousTypeDoc as it stands before the new identifier replaces it.
            If DejaPresent() Then
                Throw New DuplicateNameException
            Else

                'Récupérer l'ID du sous type de document
                Tool.setAccesBD(dbAccess)
                ' save always inserts, overwriting IDSousTypeDoc with the next free identifier.
                Me.IDSousTypeDoc = Tool.getFirstID("SOUSTYPEDOC", "IDSOUSTYPEDOC")

                'Enregistrer le nouveau sous type de document
                Dim requete As New StringBuilder
                requete.Append("INSERT INTO SOUSTYPEDOC(IDSOUSTYPEDOC, IDTYPEDOC, IDFORMATDEF, LIBELLE, [USER], DATE) VALUES(")
                requete.Append(Me.IDSousTypeDoc)
                requete.Append(", " & Me.IDTypeDoc)
                requete.Append(", " & Me.IDFormatDef)
                requete.Append(", " & Chr(34) & Replace(Me.Nom, Chr(34), Chr(34) & Chr(34)))
                requete.Append(Chr(34) & ", " & IDUser)
                requete.Append(", " & Chr(34)).Append(Now)
                requete.Append(Chr(34) & ")")
                dbAccess.executeRequeteAction(requete.ToString)

            End If

        End Sub

#End Region

#Region "Modifier"

        ''' <summary>
        ''' Modifier le libellé du sous type de document
        ''' </summary>
        ''' <param name="IDUser">ID de l'utilisateur procédant à la modification</param>
        ''' <remarks></remarks>
        Public Sub modify(ByVal IDUser As Integer)

            ' Besides the label, IDTypeDoc and IDFormatDef are overwritten with the object's
            ' current values.
            If DejaPresent() Then
                Throw New DuplicateNameException
            Else
                Dim requete As New StringBuilder
                requete.Append("UPDATE SOUSTYPEDOC SET LIBELLE = " & Chr(34) & Replace(Me.Nom, Chr(34), Chr(34) & Chr(34)))
                requete.Append(Chr(34) & ", IDTYPEDOC = " & Me.IDTypeDoc)
                requete.Append(", IDFORMATDEF = " & Me.IDFormatDef)
                requete.Append(", [USER] = " & IDUser)
                requete.Append(", DATE = " & Chr(34)).Append(Now)
                requete.Append(Chr(34) & " WHERE IDSOUSTYPEDOC = " & Me.IDSousTypeDoc)

                dbAccess.executeRequeteAction(requete.ToString)
            End If

        End Sub

#End Region

#Region "Supprimer"

        ''' <summary>
        ''' Suppression du sous-type de document
        ''' </summary>
        ''' <returns>Un ArrayList qui correspond aux libellés des objets utilisant ce sous type de document.
        ''' Si la suppression a été réalisée avec succès, la valeur retournée est Nothing.</returns>
        ''' <remarks></remarks>
        Public Function delete() As ArrayList

            ' DejaUtilise lists the labels of objects using this sub-type. Any entry blocks
            ' deletion.
            Tool.setAccesBD(dbAccess)
            'Vérifier que le document ne possède pas d'éléments liés
            Dim AL As New ArrayList
            AL = (Tool.DejaUtilise(IDSousTypeDoc, "SOUSTYPEDOC"))

            If AL.Count > 0 Then
                Return AL
            Else
                'Supprimer le sous-type de document
                dbAccess.executeRequeteAction("DELETE FROM SOUSTYPEDOC WHERE IDSOUSTYPEDOC = " & Me.IDSousTypeDoc)
                ' Success returns Nothing. A blocked deletion returns the non-empty list.
                Return Nothing
            End If

        End Function

#End Region
#End Region

#Region "Check si dejà existant"

        ''' <summary>
        ''' Sub-type labels must be unique across all document types. The row's own ID is excluded,
        ''' so renaming to the same label passes.
        ''' </summary>
        Private Function DejaPresent() As Boolean

            Dim Res As Integer
            Dim requete As New StringBuilder
            requete.Append("SELECT 1 FROM SOUSTYPEDOC WHERE SOUSTYPEDOC.LIBELLE = " & Chr(34) & Replace(Me.Nom, Chr(34), Chr(34) & Chr(34)))
            requete.Append(Chr(34) & " AND SOUSTYPEDOC.IDSOUSTYPEDOC <> " & Me.IDSousTypeDoc)

            Res = dbAccess.executeRequeteSelectUnique(requete.ToString)

            Return Res <> 0

        End Function

#End Region

    End Class
End Namespace
