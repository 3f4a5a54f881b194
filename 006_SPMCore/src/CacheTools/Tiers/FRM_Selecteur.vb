' Modal picker that lists tiers cache matches for the text in tbx_Search and returns the chosen
' entry. The constructor stores the search settings. Load then applies create rights to ButtonAdd
' and runs the first search, and each text change refreshes LBX_Results from the cache's last
' results. OK or a double click closes with DialogResult.OK and the selected item, ButtonAdd
' closes with DialogResult.Retry, and the caller reads getResult afterwards.
Imports TalvoVia
Imports SPM_Core.CCacheTiers.CSearchResultsObject
Imports AMS.DataBase

Namespace CacheTools.Tiers
Public Class FRM_Selecteur
    Private m_typeCache As RSCache.typeCacheTiers

    Private m_selectListe As Boolean
    Private m_Cache As CCacheTiers
    Private m_typeDeChamps As CCacheTiers.ChampsRecherche
    Private m_typeRecherche As CCacheTiers


    ''Les paramètres sont initialisés uniquement si le premier résultat est récupéré
    Private m_txtToSearch As String
    ''' <summary>
    ''' Honored only during Load: while true, Search skips querying the cache and shows whatever
    ''' getLastResults already holds; Load clears it afterwards so later typing runs a fresh search.
    ''' </summary>
    Private m_flagUseLastResult As Boolean

    Private m_lastResults As ArrayList
    ''' <summary>
    ''' Returned by getResult when no item was chosen, such as after ButtonAdd or a plain close.
    ''' </summary>
    Private m_resultObject As New CCacheTiers.CSearchResultsObject(0, "", "")

    Public Sub New(ByVal txtToSearch As String, ByVal typeDeChamps As CCacheTiers.ChampsRecherche, ByVal Cache As CCacheTiers, Optional ByVal flagUseLastResult As Boolean = False, Optional ByVal selectListe As Boolean = False, Optional ByVal size As Integer = 0)
        MyBase.New()
        Me.InitializeComponent()
        m_txtToSearch = txtToSearch
        m_typeDeChamps = typeDeChamps
        m_Cache = Cache
        m_flagUseLastResult = flagUseLastResult
        m_selectListe = selectListe

        m_typeCache = m_Cache.getTypeDeCache

        ' Widths of 210 or less, including the default 0, keep the designer width.
        If size > 210 Then
            Me.Size = New System.Drawing.Size(size, Me.Size.Height)
        End If
    End Sub


    Public ReadOnly Property getResult() As CCacheTiers.CSearchResultsObject
        Get
            Return m_resultObject
        End Get
    End Property

    Private Sub initDroits()


        Select Case m_typeCache
            Case RSCache.typeCacheTiers.Customer
                ' ButtonAdd.Visible comes from the CREER column of the row whose LIBELLE matches;
                ' with no such row the designer visibility stays.
                For i As Integer = 0 To Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                    If Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_Customer" Then
                        Me.ButtonAdd.Visible = CBool(Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CREER"))
                    End If
                Next
            Case RSCache.typeCacheTiers.Vendor
                For i As Integer = 0 To Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                    If Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_Vendor" Then
                        Me.ButtonAdd.Visible = CBool(Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("CREER"))
                    End If
                Next
            Case Else
                Throw New Exception("TypeDeCache inconnu dans frm_selecteur.initDroits")
        End Select

    End Sub

    Private Sub FRM_Selecteur_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        initDroits()

        ' Setting a non-empty Text raises TextChanged, which runs Search; an empty text would
        ' raise no change, so Search is called directly.
        If m_txtToSearch = "" Then
            Search(m_txtToSearch)
        Else
            Me.tbx_Search.Text = m_txtToSearch
            ' Puts the caret after the preset text so typing appends to it.
            Me.tbx_Search.SelectionStart = m_txtToSearch.Length
        End If
        m_flagUseLastResult = False
    End Sub


    Private Sub Search(ByVal txt As String)
        Dim resultat As CCacheTiers.CSearchResultsObject
        If Not m_flagUseLastResult Then m_Cache.Search(txt, m_typeDeChamps, CCacheTiers.typeSearch.FiltreMultiple)

        m_lastResults = m_Cache.getLastResults()

        Me.LBX_Results.Items.Clear()
        ' The list box is filled in the same order as m_lastResults, so closeFind can map
        ' SelectedIndex straight to a result.
        For Each resultat In m_lastResults
            Me.LBX_Results.Items.Add(resultat.CodeName)
        Next
    End Sub

    Private Sub closeFind()

        Dim index As Integer

        ''1/ get result index
        index = Me.LBX_Results.SelectedIndex


        ''2/ if index = -1 => pas de sélection => fermeture sur le premier choix de la liste
        If index = -1 Then
            ' selectFirstResult only focuses the list and selects its first item, so the dialog
            ' stays open until the user confirms again; with an empty list nothing is selected.
            selectFirstResult()
            Exit Sub
        End If

        Me.m_resultObject = Me.m_lastResults(index)

        ''3/ close
        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub lst_Results_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBX_Results.DoubleClick
        closeFind()
    End Sub

    Private Sub tbx_Search_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbx_Search.TextChanged
        Call Search(Me.tbx_Search.Text)
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        closeFind()
    End Sub

    Private Sub tbx_Search_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbx_Search.KeyDown

        ' Down arrow, like Enter below, moves focus into the list on its first entry.
        If (e.KeyCode = System.Windows.Forms.Keys.Down) Then Me.selectFirstResult()

    End Sub

    Private Sub selectFirstResult()

        Me.LBX_Results.Focus()
        If Me.LBX_Results.Items.Count < 1 Then Exit Sub
        Me.LBX_Results.SelectedIndex = 0

    End Sub

    Private Sub tbx_Search_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbx_Search.KeyPress

        ' Enter arrives as the carriage return character, whose code equals Keys.Return.
        If e.KeyChar = CChar(ChrW(System.Windows.Forms.Keys.Return)) Then

            Me.selectFirstResult()

        End If

    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click

        Select Case m_typeCache
            Case RSCache.typeCacheTiers.Customer
                ' Retry is the result the caller gets when ButtonAdd is used, and m_resultObject
                ' keeps its default.
                DialogResult = Windows.Forms.DialogResult.Retry
            Case RSCache.typeCacheTiers.Vendor
                DialogResult = Windows.Forms.DialogResult.Retry
            Case Else
                Throw New Exception("FRM_Selecteur.ButtonAdd_Click: typeCache inconnu")
        End Select

        Me.Close()

    End Sub

    Private Sub FRM_Selecteur_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Runs on every activation, so returning to the form reselects the first entry when
        ' selectListe was set.
        If m_selectListe Then selectFirstResult()
    End Sub
End Class
End Namespace
