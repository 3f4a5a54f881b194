Imports TalvoVia.RSCache
Imports SPM_Core.Module1

Namespace CacheTools.Tiers
''' <summary>
''' Wraps the partner cache for a form with a code box and a name box. m_OldCodeAndName holds the
''' last accepted code and name pair, and m_tiersChange is raised only when that pair changes.
''' </summary>
Public Class CInterfaceCache_2Fields
    Inherits SPM_Core.CacheTools.Tiers.CInterfaceCache_Base

    Public Sub New(ByVal typeDeCache As typeCacheTiers, ByVal tiersChange As onTiersChange, ByVal mdiParent As Form)
        MyBase.New(typeDeCache, AddressOf tiersChange.Invoke, mdiParent)
    End Sub

    ''' <summary>
    ''' Double-Clic : affiche la liste
    ''' </summary>
    ''' <param name="code"></param>
    ''' <param name="name"></param>
    ''' <param name="typeDeChamps"></param>
    ''' <param name="p"></param>
    ''' <remarks></remarks>
    Public Sub onDoubleClic(ByRef code As String, ByRef name As String, ByVal typeDeChamps As CCacheTiers.ChampsRecherche, ByVal p As System.Drawing.Point)
        showList(code, typeDeChamps, p, False, False, name)
    End Sub

    ''' <summary>
    ''' Lance la recherche, affiche la liste si necéssaire
    ''' </summary>
    ''' <param name="code">Va contenir le code trouvé s'il y a match unique</param>
    ''' <param name="name">Va contenir le name trouvé s'il y a match unique</param>
    ''' <param name="typeDeChamps"></param>
    ''' <param name="p"></param>
    ''' <remarks></remarks>
    Public Sub onKeyEnterPressed(ByRef code As String, ByRef name As String, ByVal typeDeChamps As CCacheTiers.ChampsRecherche, ByVal p As System.Drawing.Point)
        Dim OldCode As String
        OldCode = code
        ' byCode and byName go on to the search. byCodeOrName and any other value throw before the
        ' cache is queried.
        Select Case typeDeChamps
            Case CCacheTiers.ChampsRecherche.byCode
            Case CCacheTiers.ChampsRecherche.byName
            Case CCacheTiers.ChampsRecherche.byCodeOrName
                Throw New Exception("CInterfaceCache_2Fields.onKeyEnterPressed: type bycodeorname non supporté")
            Case Else
                Throw New Exception("CInterfaceCache_2Fields.onKeyEnterPressed: type de champs non geré")
        End Select
        Dim nb As Integer
        nb = m_cache.searchFromCodeOrName(code, m_id, name, CCacheTiers.typeSearch.UniqueOuFiltre, typeDeChamps)
        ' Zero matches also land here, so the list opens with the typed filter.
        If nb <> 1 Then
            'plusieurs resultats: on affiche la liste
            showList(code, typeDeChamps, p, True, False, name)
        Else
            'resultat unique: on gere la validation du tiers.

            'recherche vide qui retourne uniquement le client ""=> pas d'apparition de la liste
            If OldCode = code AndAlso code = "" Then
                showList(code, typeDeChamps, p, False, False, name)
            Else
                If CCacheTiers.GetCodeName(code, name) <> m_OldCodeAndName Then
                    m_OldCodeAndName = CCacheTiers.GetCodeName(code, name)
                    m_tiersChange(m_id)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Affiche la liste sur la touche "bas" de la textbox
    ''' </summary>
    ''' <param name="code"></param>
    ''' <param name="name"></param>
    ''' <param name="typeDeChamps"></param>
    ''' <param name="p"></param>
    ''' <remarks></remarks>
    Public Sub onKeyDownPressed(ByRef code As String, ByRef name As String, ByVal typeDeChamps As CCacheTiers.ChampsRecherche, ByVal p As Point)
        ' Records the pair before the list opens, so a choice made in the list is compared with
        ' what the box held just now.
        m_OldCodeAndName = CCacheTiers.GetCodeName(code, name) 'correction bug 346 - 06/01/2011
        showList(code, typeDeChamps, p, False, True, name)
    End Sub

    ''' <summary>
    ''' Sauvegarde l'ancien code pour voir si le tiers a changé
    ''' </summary>
    ''' <param name="code"></param>
    ''' <param name="name"></param>
    ''' <remarks></remarks>
    Public Sub onGetFocus(ByVal code As String, ByVal name As String)
        m_OldCodeAndName = CCacheTiers.GetCodeName(code, name)
    End Sub

    ''' <summary>
    ''' Perte du focus, on valide le tiers
    ''' </summary>
    ''' <param name="code"></param>
    ''' <param name="name"></param>
    ''' <remarks></remarks>
    Public Sub onLostFocus(ByRef code As String, ByRef name As String, ByVal typeDeChamps As CCacheTiers.ChampsRecherche)
        Dim nb As Integer
        ' Leaving the box without an edit does no search and raises no change.
        If m_OldCodeAndName = CCacheTiers.GetCodeName(code, name) Then
            'rien n'a changé
            Exit Sub
        End If

        'le texte a changé, il faut le valider
        nb = m_cache.searchFromCodeOrName(code, m_id, name, CCacheTiers.typeSearch.UniqueOuFiltre, typeDeChamps)
        ' With zero or several matches the typed text stays, and m_OldCodeAndName and the change
        ' event are left untouched.
        If nb = 1 Then
            If CCacheTiers.GetCodeName(code, name) <> m_OldCodeAndName Then
                m_OldCodeAndName = CCacheTiers.GetCodeName(code, name)
                m_tiersChange(CInt(m_id))
            End If
        End If
    End Sub

End Class
End Namespace
