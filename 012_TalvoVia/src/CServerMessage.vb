Imports AMS_DBTools
Imports PeldeRex

''' Cette classe gère les messages serveur échangés entre utilisateurs
''' - Récupération des messages d'un utilisateur.
''' - Récupération de la liste des utilisateurs et des groupes.
''' - Ajout de messages.
''' 
Public Class CServerMessage

    ''' objet permettant de se connecter à la base de données
    Private m_dba As CDBAccess

    Friend Sub setDBAccess(ByVal dba As CDBAccess)
        m_dba = dba
    End Sub

    ''' récupère la liste des messages pour un utilisateur donné
    ''' <param name="idUser">identifiant de l'utilisateur connecté</param>
    ''' <param name="idSession">identifiant de session de l'utilisateur</param>
    ''' <returns>la liste des messages à traiter</returns>
    Friend Function getMessages(ByVal idUser As Integer,
                                ByVal idSession As Integer) As CServerMessageData
        ' The returned object starts as a valid session with an empty message list.
        Dim ret As New CServerMessageData()

        Dim sqlQuery As String
        ' Vérifie que la session est toujours active
        sqlQuery = "select isnull(sessionID, 0) from utilisateur where idutilisateur = " & idUser
        ' A null session id reads as 0, which marks the user as deactivated below.
        Dim dbSessionId As Integer = CType(m_dba.executeRequeteSelectUnique(sqlQuery, -1), Integer)

        ' Equality is tested first, so the other two outcomes only apply when the stored id
        ' differs from the caller's.
        If idSession = dbSessionId Then
            ret.IsSessionValide = CServerMessageData.eSessionState.Valid

        ElseIf dbSessionId = 0 Then
            ret.IsSessionValide = CServerMessageData.eSessionState.Invalid_deactivate
            ' An invalid session returns without updating the last check date or reading the
            ' queued messages, which stay for a later call.
            Return ret

        Else
            ret.IsSessionValide = CServerMessageData.eSessionState.Invalid_usurped
            Return ret
        End If

        ' Mise à jour de la date de dernière vérification de message
        sqlQuery = "update utilisateur set LASTSESSIONCHECK = getdate() where idutilisateur = " & idUser
        m_dba.executeRequeteAction(sqlQuery, -1)

        ' Récupère les messages de l'utilisateur
        sqlQuery = "select utilisateur.prenom + ' ' + utilisateur.nom as sender, servermessage.* from servermessage " &
            "left join utilisateur on utilisateur.idutilisateur = servermessage.[user] " &
            "where iddestinataire = " & idUser

        Dim dsMsg As DataSet = m_dba.executeRequeteSelect(sqlQuery, -1)
        ' sMessage is a structure, so one variable can be reused: each Add stores a copy.
        Dim msg As CServerMessageData.sMessage
        For Each rowMsg As DataRow In dsMsg.Tables(0).Rows
            msg.message = CType(rowMsg("texte"), String)
            msg.sender = If(IsDBNull(rowMsg("sender")), String.Empty, CType(rowMsg("sender"), String))
            msg.date = CType(rowMsg("date"), Date)
            ret.Messages.Add(msg)
        Next

        ' Supprime les messages lus
        sqlQuery = "delete from servermessage where iddestinataire = " & idUser
        ' This runs after the read so that delivered messages are removed. It clears every row for
        ' this recipient.
        m_dba.executeRequeteAction(sqlQuery, -1)

        Return ret
    End Function

    ''' Récupère la liste des utilisateurs
    Friend Function getUserList() As DTS_ADMIN_LISTE_USERORGROUP
        Dim da As New CDataSetAdapter(2093, m_dba, CAllGridDescriptor.getInstance(), CDataSetAdapter.ETypeFiltrage.noFiltrage)
        Dim ds As New DTS_ADMIN_LISTE_USERORGROUP

        ' Both lists fill the same table, and only the adapter number differs.
        da.load(ds.TBL_VGROUPE_LIST)

        Return ds
    End Function

    ''' Récupère la liste des groupes
    Friend Function getGroupList() As DTS_ADMIN_LISTE_USERORGROUP
        Dim da As New CDataSetAdapter(2094, m_dba, CAllGridDescriptor.getInstance(), CDataSetAdapter.ETypeFiltrage.noFiltrage)
        Dim ds As New DTS_ADMIN_LISTE_USERORGROUP

        da.load(ds.TBL_VGROUPE_LIST)

        Return ds
    End Function

    ''' Ajoute un message dans la table des messages
    ''' <param name="message">Message à envoyer</param>
    ''' <param name="idUser">Identifiant de l'utilisateur émetteur</param>
    Friend Sub AddMessage(ByVal message As CAddMessage, ByVal idUser As Integer)
        Dim idDestinataires As New List(Of Integer)
        ' Récupère la liste des utilisateurs à qui va être envoyé le message
        Select Case message.typeDestinataire

            Case CAddMessage.eTypeDestinataire.user
                If message.onlyActif = False Then
                    ' Ids are taken as given, with no active check, and a duplicate id gets the
                    ' message twice.
                    idDestinataires = message.idUsers
                Else
                    ' Vérifie que l'utilisateur est bien actif
                    Dim idUserList As String = "("
                    For Each id As Integer In message.idUsers
                        idUserList &= id.ToString & ", "
                    Next
                    ' Drops the trailing separator, so ids 3 and 7 give "(3, 7)".
                    idUserList = idUserList.Substring(0, idUserList.Length - 2)
                    idUserList &= ")"
                    ' Connected means a session id above 0. The IN list also collapses duplicate
                    ' ids.
                    Dim sql As String = "select idutilisateur from utilisateur where idutilisateur in " & idUserList & " and sessionid > 0"
                    Dim ds As DataSet = m_dba.executeRequeteSelect(sql, -1)
                    For Each r As DataRow In ds.Tables(0).Rows
                        idDestinataires.Add(CInt(r(0)))
                    Next
                End If

            Case CAddMessage.eTypeDestinataire.groupe
                Dim groupeList As String = "("
                For Each id As Integer In message.idGroups
                    groupeList &= id.ToString & ", "
                Next
                groupeList = groupeList.Substring(0, groupeList.Length - 2)
                groupeList &= ")"
                ' Only users with active = 1 are reached here, unlike a plain user list without
                ' onlyActif.
                Dim sql As String = "select idutilisateur from utilisateur where active=1 and idgroupe in " & groupeList
                If message.onlyActif = True Then sql &= " and sessionid > 0"
                Dim ds As DataSet = m_dba.executeRequeteSelect(sql, -1)
                For Each r As DataRow In ds.Tables(0).Rows
                    idDestinataires.Add(CInt(r(0)))
                Next

            Case CAddMessage.eTypeDestinataire.all
                Dim sql As String = "select idutilisateur from utilisateur where active = 1 "
                If message.onlyActif = True Then sql &= " and sessionid > 0"
                Dim ds As DataSet = m_dba.executeRequeteSelect(sql, -1)
                For Each r As DataRow In ds.Tables(0).Rows
                    idDestinataires.Add(CInt(r(0)))
                Next

            Case Else
                ' Any other recipient type is rejected before anything is written.
                Throw (New Exception("CServerMessage.AddMessage : type de destinataires '" & CInt(message.typeDestinataire) & "' non géré."))
        End Select

        Dim sqlQuery As String
        For Each idDest As Integer In idDestinataires
            ' Quotes are doubled so the text stays inside its SQL literal. The values follow the
            ' table's column order.
            sqlQuery = "insert into servermessage values (" & idDest & ", '" & Replace(message.message, "'", "''") & "', 1, " & idUser & ", getdate())"
            ' Each insert runs on its own, so an exception stops the loop with earlier recipients
            ' already served.
            m_dba.executeRequeteAction(sqlQuery, -1)
        Next
    End Sub

End Class
