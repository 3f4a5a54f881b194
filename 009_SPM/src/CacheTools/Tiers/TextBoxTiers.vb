' A text box for picking a record of the configured tiers type through a cache helper, which also
' tracks whether the text matches the chosen id. TypeDeTiers must be set and initControl called
' before any focus, key or double-click event, because every handler calls the helper that
' initControl creates. The helper reports a pick through TiersChange. TiersChange refreshes Text
' from the cache, recomputes the validity flag and then forwards the id to the caller's callback.
Namespace CacheTools.Tiers
    Public Class TextBoxTiers
        Inherits TextBox




        '------ Contrôle de champs
        Private m_interfaceCache As SPM_Core.CacheTools.Tiers.CInterfaceCache_1Field
        Private m_onTiersChange As onTiersChange
        Private m_compulsory As Boolean
        ''' <summary>
        ''' Stays False until checkIfTextAndIdOk runs, so a box that was never checked reads as
        ''' invalid.
        ''' </summary>
        Private m_isIdAndTextValide As Boolean = False


        Public ReadOnly Property isIdAndTextValide() As Boolean
            Get
                Return m_isIdAndTextValide
            End Get
        End Property

        

        ''' <summary>
        ''' Converts client point (-2, -2) to screen coordinates, just above and left of the text
        ''' area, and hands it to the helper for key and double-click actions.
        ''' </summary>
        Private Function getLocation() As Point
            Dim p As New Point(-2, -2)
            Return PointToScreen(p)
        End Function

        ''' <summary>
        ''' Needs initControl first, since m_interfaceCache is only created there.
        ''' </summary>
        Public Sub initIdTiers(idTiers As Integer)
            m_interfaceCache.SearchId(idTiers, Me.Text)
            checkIfTextAndIdOk(idTiers)
        End Sub

        Private m_typeDeTiers As TalvoVia.RSCache.typeCacheTiers
        Public Property TypeDeTiers As TalvoVia.RSCache.typeCacheTiers
            Get
                Return m_typeDeTiers
            End Get
            Set(value As TalvoVia.RSCache.typeCacheTiers)
                m_typeDeTiers = value
            End Set
        End Property

        Public Sub initControl(onTiersChange As onTiersChange, _
                               isCompulsory As Boolean, Optional getSite As getIdSite = Nothing)
            m_compulsory = isCompulsory
            m_onTiersChange = onTiersChange

            ' Parent must already be set, because its form is passed to the helper; TiersChange is
            ' registered as the helper's pick callback.
            m_interfaceCache = New SPM_Core.CacheTools.Tiers.CInterfaceCache_1Field(m_typeDeTiers, AddressOf TiersChange, Me.Parent.FindForm())
            m_interfaceCache.Size = Me.Size.Width
            ' The caller's getIdSite is re-wrapped as the helper's own delegate type, because the
            ' two types differ despite the same signature; Nothing is passed when no site getter
            ' is given.
            m_interfaceCache.SetIdSite(If(getSite Is Nothing, Nothing, New SPM_Core.CacheTools.Tiers.getIdSite(AddressOf getSite.Invoke)))

        End Sub
        ''' <summary>
        ''' Sets the flag true, then clears it on any rule break. A non-zero id is compared with its
        ''' cached name, ignoring case, so text "ABC" with cached name "abc" passes. Compulsory:
        ''' both text and id are required. Optional: both empty is valid; "ABC" with id 0, or id 5
        ''' with empty text, is invalid.
        ''' </summary>
        Public Sub checkIfTextAndIdOk(idTiers As Integer)
            m_isIdAndTextValide = True
            If idTiers <> 0 Then

                Dim nom As String
                m_interfaceCache.SearchId(idTiers, nom)

                If nom.ToUpper <> Me.Text.ToUpper Then
                    m_isIdAndTextValide = False
                End If

            End If


            If m_compulsory = True Then
                ' The empty Then branch is the valid case, leaving the flag as computed above.
                If Me.Text <> "" AndAlso idTiers <> 0 Then

                Else
                    m_isIdAndTextValide = False
                End If
            Else
                If Me.Text <> "" AndAlso idTiers = 0 Then
                    m_isIdAndTextValide = False
                End If
                If idTiers <> 0 AndAlso Me.Text = "" Then
                    m_isIdAndTextValide = False
                End If
            End If
        End Sub
        ''' <summary>
        ''' Text and validity are updated before the callback, so the callback already sees the new
        ''' isIdAndTextValide.
        ''' </summary>
        Private Sub TiersChange(ByVal idTiers As Integer)
            m_interfaceCache.SearchId(idTiers, Me.Text)
            checkIfTextAndIdOk(idTiers)
            m_onTiersChange.Invoke(idTiers)
        End Sub

        Private Sub TextBoxTiers_Enter(sender As Object, e As EventArgs) Handles Me.Enter
            m_interfaceCache.onGetFocus(Me.Text)
        End Sub

        Private Sub TextBoxTiers_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            ' Read-only or disabled boxes ignore the Down key and never open the lookup.
            If Me.ReadOnly = True OrElse Me.Enabled = False Then
                Exit Sub
            End If
            If e.KeyCode = Keys.Down Then
                m_interfaceCache.onKeyDownPressed(Me.Text, getLocation)
            End If
        End Sub
        Private Sub TextBoxTiers_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
            If Me.ReadOnly = True OrElse Me.Enabled = False Then
                Exit Sub
            End If

            If e.KeyChar = vbCr Then
                ' Marking the Enter character handled stops the text box from processing it
                ' further; the helper then runs the Enter lookup.
                e.Handled = True
                m_interfaceCache.onKeyEnterPressed(Me.Text, getLocation)
            End If
        End Sub
        ''' <summary>
        ''' Triggers the same lookup as pressing Enter from code, with the same read-only and
        ''' disabled guard.
        ''' </summary>
        Public Sub performEnterKey()
            If Me.ReadOnly = True OrElse Me.Enabled = False Then
                Exit Sub
            End If
            m_interfaceCache.onKeyEnterPressed(Me.Text, Me.getLocation)
        End Sub
        ''' <summary>
        ''' Runs even when the box is read-only or disabled, unlike the key and double-click
        ''' handlers.
        ''' </summary>
        Private Sub TextBoxTiers_LostFocus(sender As Object, e As EventArgs) Handles Me.LostFocus
            m_interfaceCache.onLostFocus(Me.Text)
        End Sub

        Private Sub TextBoxTiers_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick
            If Me.ReadOnly = True OrElse Me.Enabled = False Then
                Exit Sub
            End If
            m_interfaceCache.onDoubleClic(Me.Text, getLocation)
        End Sub

        Private Sub TextBoxTiers_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged

        End Sub

        Private Sub TextBoxTiers_Resize(sender As Object, e As EventArgs) Handles Me.Resize
            Try
                ' Resize can fire during layout before initControl has created the helper.
                If m_interfaceCache Is Nothing Then
                    Exit Sub
                End If
                m_interfaceCache.Size = Me.Size.Width
            Catch ex As Exception

            End Try

        End Sub
    End Class
End Namespace
