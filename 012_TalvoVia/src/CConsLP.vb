<Serializable()> _
Public Class CConsLP
    Inherits TalvoVia.CFournisseur

#Region "Fonctions publiques"

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Sauvegarde les infos d'une consigne sortie
    ''' </summary>
    ''' <returns>IDCONSSORTIE</returns>
    ''' <history>
    ''' 	lundi 27 avril 2009	Créé
    ''' </history>
    ''' --------------------------------------------------------------------------------
    Public Function SaveConsLP(ByVal IDUser As Integer, Optional ByVal Source As Char = "C") As Integer

        Dim flgUtilisateur As Boolean = False
        Dim result As Integer

        If Source = "C" Then
            ' la consigne sortie a été créée par un utilisateur
            flgUtilisateur = True
        Else
            ' la consigne sortie a été créée par le système
            flgUtilisateur = False
        End If

        If IDCONSSORTIE = 0 Then
            result = saveGeneralInfos(IDUser, "LP", flgUtilisateur, Source)
        Else
            modifyGeneralInfos(IDUser)
            result = IDCONSSORTIE
        End If

        Return result

    End Function

#End Region

End Class
