' Handles a single text box in which a third party is typed as one code-and-name string, resolving
' it against the tiers cache. onGetFocus and onKeyDownPressed record the current text in
' m_OldCodeAndName. On Enter and on focus loss the cache is searched, and only a unique match
' whose text differs from that recorded value stores the new text and invokes m_tiersChange with
' m_id.
Imports SPM_Core.CCacheTiers.CSearchResultsObject
Imports AMS.DataBase
Imports TalvoVia


Namespace CacheTools.Tiers
    Public Class CInterfaceCache_1Field
        Inherits CInterfaceCache_Base


        Public Sub New(ByVal typeDeCache As RSCache.typeCacheTiers, _
                    ByVal tiersChange As onTiersChange, _
                    ByVal mdiParent As Form)
            MyBase.New(typeDeCache, tiersChange, mdiParent)
        End Sub


        Public Sub onGetFocus(ByVal txt As String)
            Me.m_OldCodeAndName = txt
        End Sub

        Public Sub onKeyEnterPressed(ByRef txt As String, ByVal p As Point)
            Dim retVal As Integer
            Dim keepchoice As String = txt

            ' txt is passed ByRef, so the search can rewrite it; comparing it with keepchoice
            ' afterwards shows whether the unique match replaced the typed text.
            retVal = Me.m_cache.searchFromCodeAndName(txt, Me.m_id, CCacheTiers.typeSearch.UniqueOuFiltre)
            If retVal <> 1 Then
                Me.showList(txt, CCacheTiers.ChampsRecherche.byCodeOrName, p, True, False, "")
            ElseIf keepchoice = txt Then
                Me.showList(txt, CCacheTiers.ChampsRecherche.byCodeOrName, p, False, False, "")
            Else
                If txt <> Me.m_OldCodeAndName Then
                    Me.m_OldCodeAndName = txt
                    Me.m_tiersChange.Invoke(Me.m_id)
                End If
            End If
        End Sub

        Public Sub onKeyDownPressed(ByRef txt As String, ByVal p As Point)
            Me.m_OldCodeAndName = txt
            Me.showList(txt, CCacheTiers.ChampsRecherche.byCodeOrName, p, False, True, "")
        End Sub


        Public Sub onDoubleClic(ByRef txt As String, ByVal p As Point)
            Me.showList(txt, CCacheTiers.ChampsRecherche.byCodeOrName, p, False, False, "")
        End Sub

        Public Sub onLostFocus(ByRef txt As String)
            Dim retVal As Integer

            ' Text unchanged since focus or since the last notification needs no lookup, and a
            ' search that does not return 1 is ignored here.
            If Me.m_OldCodeAndName = txt Then Exit Sub

            retVal = Me.m_cache.searchFromCodeAndName(txt, Me.m_id, CCacheTiers.typeSearch.UniqueOuFiltre)
            If retVal = 1 Then
                If txt <> Me.m_OldCodeAndName Then
                    Me.m_OldCodeAndName = txt
                    Me.m_tiersChange.Invoke(Me.m_id)
                End If
            End If
        End Sub


    End Class
End Namespace
