' Handles a pair of text boxes, one for the code and one for the name of a third party, resolving
' the edited field against the tiers cache. The shared state is m_OldCodeAndName, which holds the
' pair joined by CCacheTiers.GetCodeName; it is set on focus and on the down key. On Enter and on
' focus loss the cache is searched by the given field, and a unique match that changes the pair
' stores it and invokes m_tiersChange with m_id.
Imports SPM_Core.CCacheTiers.CSearchResultsObject
Imports AMS.DataBase
Imports TalvoVia

Namespace CacheTools.Tiers
    Public Class CInterfaceCache_2Fields
        Inherits CInterfaceCache_Base

        Public Sub New(ByVal typeDeCache As RSCache.typeCacheTiers, _
                    ByVal tiersChange As onTiersChange, _
                    ByVal mdiParent As Form)
            MyBase.New(typeDeCache, tiersChange, mdiParent)
        End Sub

        Public Sub onDoubleClic(ByRef code As String, ByRef name As String, ByVal typeDeChamps As CCacheTiers.ChampsRecherche, ByVal p As Point)
            showList(code, typeDeChamps, p, False, False, name)
        End Sub

        Public Sub onKeyEnterPressed(ByRef code As String, ByRef name As String, ByVal typeDeChamps As CCacheTiers.ChampsRecherche, ByVal p As Point)

            Dim retVal As Integer
            ' Only code is saved: an empty code that the unique match leaves empty opens the list.
            Dim keepchoice As String = code

            ' Only byCode and byName reach the search: their empty cases fall through, while
            ' byCodeOrName and any other value throw before the cache is queried.
            Select Case typeDeChamps
                Case CCacheTiers.ChampsRecherche.byCode
                Case CCacheTiers.ChampsRecherche.byName
                Case CCacheTiers.ChampsRecherche.byCodeOrName
                    Throw New Exception("CInterfaceCache_2Fields.onKeyEnterPressed: type bycodeorname non supporté")
                Case Else
                    Throw New Exception("CInterfaceCache_2Fields.onKeyEnterPressed: type de champs non geré")

            End Select

            ' code and name are ByRef, so a unique match can rewrite both fields in the caller.
            retVal = Me.m_cache.searchFromCodeOrName(code, Me.m_id, name, CCacheTiers.typeSearch.UniqueOuFiltre, typeDeChamps)

            If retVal <> 1 Then
                Me.showList(code, typeDeChamps, p, True, False, name)
            Else

                If code = keepchoice AndAlso code = "" Then
                    Me.showList(code, typeDeChamps, p, False, False, name)
                Else

                    ' Compares the joined pair rather than the code alone, so a change to only the
                    ' name still counts as a new selection and fires the callback.
                    If CCacheTiers.GetCodeName(code, name) <> Me.m_OldCodeAndName Then
                        Me.m_OldCodeAndName = CCacheTiers.GetCodeName(code, name)
                        Me.m_tiersChange.Invoke(Me.m_id)
                    End If
                End If
            End If

        End Sub

        Public Sub onKeyDownPressed(ByRef code As String, ByRef name As String, ByVal typeDeChamps As CCacheTiers.ChampsRecherche, ByVal p As Point)

            Me.m_OldCodeAndName = CCacheTiers.GetCodeName(code, name)
            Me.showList(code, typeDeChamps, p, False, True, name)

        End Sub


        Public Sub onGetFocus(ByVal code As String, ByVal name As String)
            Me.m_OldCodeAndName = CCacheTiers.GetCodeName(code, name)
        End Sub

        Public Sub onLostFocus(ByRef code As String, ByRef name As String, ByVal typeDeChamps As CCacheTiers.ChampsRecherche)

            Dim retVal As Integer

            ' Exits when the pair is the one recorded on focus or after the last notification; a
            ' search that does not return 1 leaves the fields and the state as they are.
            If Me.m_OldCodeAndName = CCacheTiers.GetCodeName(code, name) Then Exit Sub

            retVal = Me.m_cache.searchFromCodeOrName(code, Me.m_id, name, CCacheTiers.typeSearch.UniqueOuFiltre, typeDeChamps)


            If retVal = 1 Then
                If CCacheTiers.GetCodeName(code, name) <> Me.m_OldCodeAndName Then
                    Me.m_OldCodeAndName = CCacheTiers.GetCodeName(code, name)
                    Me.m_tiersChange.Invoke(Me.m_id)
                End If
            End If

        End Sub


    End Class
End Namespace
