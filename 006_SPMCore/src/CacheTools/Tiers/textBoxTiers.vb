Option Strict On

Imports SPM_Core.CacheTools.Tiers
Imports TalvoVia.RSCache

Namespace CacheTools.Tiers
    Public Delegate Sub onTiersChange(ByVal idTiers As Integer)
    Public Delegate Function getIdSite() As Integer
    Public Class TextBoxTiers
        Inherits TextBox
        Dim m_interfaceCache As CInterfaceCache_1Field
        Dim m_onTiersChange As onTiersChange
        'Cette variable a deux état possible : true si c'est un champ obligatoire (POStop) 
        'ou false si c'est un champ optionnel (vendor invoicestop)
        Dim m_compulsory As Boolean
        Dim m_isIdAndTextValide As Boolean 'Si l'id du tiers trouvé corespond bien le texte de la textbox. Si c'est pas good on afficher une erreur.
        Dim m_typeDeTiers As typeCacheTiers
        Public ReadOnly Property isIdAndTextValide As Boolean
            Get
                Return m_isIdAndTextValide
            End Get
        End Property

        Public Sub New()
            ' Stays invalid until a check has run.
            m_isIdAndTextValide = False
        End Sub

        Private Function getLocation() As Point
            ' Screen position of a point 2 px above and left of the control's top-left corner,
            ' given to the cache as the list position.
            Dim pointFrom As New Point(-2, -2) 'on lance la cacher une position en dehors de l'appli.On fait un decalage des traits(...2px)
            Return Me.PointToScreen(pointFrom)
        End Function
        ''' <summary>
        ''' Unlike a pick from the list, this fills and validates without invoking the onTiersChange
        ''' callback. The text it fills is the one a later focus loss compares with, also when the
        ''' caret already stood in the box (a credit note filled from its invoice).
        ''' </summary>
        Public Sub initIdTiers(ByVal idTiers As Integer)
            m_interfaceCache.SearchId(idTiers, Text)
            checkIfTextAndIdOk(idTiers) 'Pour l'alarme
            m_interfaceCache.onGetFocus(Text)
        End Sub

        Public Property TypeDeTiers() As typeCacheTiers
            Get
                Return m_typeDeTiers
            End Get
            Set(ByVal value As typeCacheTiers)
                m_typeDeTiers = value
            End Set
        End Property
        Public Sub initControl(ByVal onTiersChange As onTiersChange, ByVal isCompulsory As Boolean, Optional ByVal getSite As getIdSite = Nothing)
            m_compulsory = isCompulsory
            m_onTiersChange = onTiersChange
            ' TypeDeTiers must be set before this call because it is read only here. The control
            ' must already sit on a form, since Parent.FindForm is used.
            m_interfaceCache = New CInterfaceCache_1Field(m_typeDeTiers, AddressOf TiersChange, MyBase.Parent.FindForm)
            m_interfaceCache.Size = MyBase.Size.Width
            m_interfaceCache.SetIdSite(getSite)
        End Sub
        ''' <summary>
        ''' The rules, which start valid and only ever downgrade: when the id is non-zero, the name
        ''' stored for it must equal the Text, ignoring case. Compulsory needs both a non-zero id
        ''' and non-empty Text. Optional accepts both empty (Text "" and id 0) but not just one of
        ''' them.
        ''' </summary>
        Public Sub checkIfTextAndIdOk(ByVal idTiers As Integer) 'Si l'id et le Texte trouvée dans BDD sont good ou pas c'est à ce niveau là qu'on check çà.
            m_isIdAndTextValide = True
            Dim txt As String = Nothing
            If idTiers <> 0 Then
                m_interfaceCache.SearchId(idTiers, txt)
                ' The comparison ignores case, so "acme" typed against a stored "ACME" still
                ' counts as valid.
                If txt.ToUpper <> Me.Text.ToUpper Then
                    m_isIdAndTextValide = False
                End If
            End If
            If m_compulsory Then
                If Me.Text = "" OrElse idTiers = 0 Then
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
        ''' Order matters. Text is filled from the cache first, then validated, then the caller is
        ''' notified, so the callback already sees the new Text and isIdAndTextValide.
        ''' </summary>
        Private Sub TiersChange(ByVal idTiers As Integer)
            m_interfaceCache.SearchId(idTiers, Text)
            checkIfTextAndIdOk(idTiers) 'Pour l'alarme
            m_onTiersChange.Invoke(idTiers)
        End Sub
        Private Sub TextBoxTiers_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Enter
            m_interfaceCache.onGetFocus(Text)
        End Sub
        Private Sub TextBoxTiers_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            ' Read-only or disabled boxes never open the list. Enter and LostFocus are still
            ' forwarded.
            If Me.ReadOnly OrElse Not Me.Enabled Then
                Exit Sub
            End If
            If e.KeyCode = Keys.Down Then
                m_interfaceCache.onKeyDownPressed(MyBase.Text, getLocation)
            End If
        End Sub
        Private Sub TextBoxTiers_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
            If Me.ReadOnly OrElse Not Me.Enabled Then
                Exit Sub
            End If
            If e.KeyChar = ChrW(Keys.Enter) Then
                ' Marking the key handled keeps the Enter character out of Text.
                e.Handled = True 'Ceci permet de ne rien ecrire dans la textbox
                m_interfaceCache.onKeyEnterPressed(MyBase.Text, getLocation)
            End If
        End Sub
        Public Sub performEnterKey()
            If Me.ReadOnly OrElse Not Me.Enabled Then
                Exit Sub
            End If
            m_interfaceCache.onKeyEnterPressed(MyBase.Text, getLocation)
        End Sub
        Private Sub TextBoxTiers_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
            m_interfaceCache.onLostFocus(MyBase.Text)
        End Sub
        Private Sub TextBoxTiers_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick
            If Me.ReadOnly OrElse Not Me.Enabled Then
                Exit Sub
            End If
            m_interfaceCache.onDoubleClic(MyBase.Text, getLocation)
        End Sub
        Private Sub TextBoxTiers_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged

        End Sub
        Private Sub TextBoxTiers_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
            ' Resize can fire before initControl has created the cache.
            Try
                If m_interfaceCache IsNot Nothing Then
                    m_interfaceCache.Size = MyBase.Size.Width
                End If
            Catch ex As Exception

            End Try
        End Sub

    End Class
End Namespace
