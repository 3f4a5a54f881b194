' Searches a customer or vendor cache as the user types in tbx_Search, filling LBX_Results with
' each result's code name. Closing with OK stores the chosen CSearchResultsObject for the caller
' to read through getResult. The Add button instead closes with DialogResult.Retry. With
' flagUseLastResult, the first search reuses the cache's previous results instead of querying, and
' the flag is cleared after loading. frm_Vendor_closing takes the vendor from a closing FRM_VENDOR
' as the result and closes with OK.
Imports SPM.Tiers
Imports SPM.CacheTools
Imports TalvoVia.Third
Imports System.ComponentModel ' pour le cancel e du formclosing
Imports TalvoVia.RSCache
Imports SPM_Core

Namespace CacheTools.Tiers
Public Class FRM_Selecteur
    Private m_typeCache As typeCacheTiers
    Private m_selectListe As Boolean
    Private m_Cache As CCacheTiers
    Private m_typeDeChamps As CCacheTiers.ChampsRecherche
    Private m_typeRecherche As CCacheTiers
    Private m_txtToSearch As String
    Private m_flagUseLastResult As Boolean
    Private m_lastResults As ArrayList
    ''' <summary>
    ''' This is the default result (0 and empty strings) that getResult returns when the form closes
    ''' without a selection.
    ''' </summary>
    Private m_resultObject As CCacheTiers.CSearchResultsObject = New CCacheTiers.CSearchResultsObject(0, "", "")

    ''' <summary>
    ''' Constructeur de la fiche de recherche
    ''' </summary>
    ''' <param name="txtToSearch">Texte à rechercher</param>
    ''' <param name="typeDeChamps">CCacheTiers.ChampsRecherche ou CCacheTiers.ChampsRechercheContact selon le contexte</param>
    ''' <param name="Cache">Instance du cache</param>
    Public Sub New(ByVal txtToSearch As String, ByVal typeDeChamps As CCacheTiers.ChampsRecherche, ByVal Cache As CCacheTiers, Optional ByVal flagUseLastResult As Boolean = False, Optional ByVal selectListe As Boolean = False, Optional ByVal size As Integer = 0)
        MyBase.New()
        InitializeComponent()
        m_txtToSearch = txtToSearch
        m_typeDeChamps = typeDeChamps
        m_Cache = Cache
        m_flagUseLastResult = flagUseLastResult
        m_selectListe = selectListe
        ' The cache type decides which rights row initDroits reads and how Add behaves; any type
        ' other than Customer or Vendor makes initDroits throw on load.
        m_typeCache = CType(m_Cache.getTypeDeCache, typeCacheTiers)
        ' Widths of 210 or less, including the default 0, keep the designer width; only the width
        ' is ever changed.
        If size > 210 Then Me.Size = New System.Drawing.Size(size, Me.Size.Height)
    End Sub

    ''' <summary>
    ''' Propriété donnant accès au résultat de la recherche
    ''' </summary>
    Public ReadOnly Property getResult() As CCacheTiers.CSearchResultsObject
        Get
            Return m_resultObject
        End Get
    End Property

    ''' <summary>
    ''' Suivant le type de profil : desactive la possibilité de création
    ''' </summary>
    Private Sub initDroits()
        ' ButtonAdd visibility comes from the CREER column of the matching CATEGORIES row. With no
        ' match the designer visibility stays, and with several matches the last one wins.
        Select Case m_typeCache
            Case typeCacheTiers.Customer
                Dim j As Integer
                For j = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                    If DroitsUtilisateur.Tables("CATEGORIES").Rows.Item(j).Item("LIBELLE") = "Category_Customer" Then
                        Me.ButtonAdd.Visible = CBool(DroitsUtilisateur.Tables("CATEGORIES").Rows.Item(j).Item("CREER"))
                    End If
                Next j
            Case typeCacheTiers.Vendor
                Dim j As Integer
                For j = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                    If DroitsUtilisateur.Tables("CATEGORIES").Rows.Item(j).Item("LIBELLE") = "Category_Vendor" Then
                        Me.ButtonAdd.Visible = CBool(DroitsUtilisateur.Tables("CATEGORIES").Rows.Item(j).Item("CREER"))
                    End If
                Next j
            Case Else
                Throw New Exception("TypeDeCache inconnu dans frm_selecteur.initDroits")
        End Select
    End Sub

    Private Sub FRM_Selecteur_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initDroits()

        ' Assigning a non-empty text fires TextChanged, which runs the search, so only the empty
        ' case calls Search directly; the caret is then put at the end of the text.
        If m_txtToSearch = "" Then
            Search(m_txtToSearch)
        Else
            tbx_Search.Text = m_txtToSearch
            tbx_Search.SelectionStart = m_txtToSearch.Length
        End If
        ' The flag is cleared after the first search so later typing queries the cache again.
        m_flagUseLastResult = False
    End Sub

    Private Sub Search(ByVal txt As String)
        If Not m_flagUseLastResult Then
            m_Cache.Search(txt, m_typeDeChamps, CCacheTiers.typeSearch.FiltreMultiple)
        End If
        ' Results are read from the cache even when the query was skipped; list item indexes match
        ' m_lastResults, which closeFind relies on.
        m_lastResults = m_Cache.getLastResults

        LBX_Results.Items.Clear()
        For Each o As CCacheTiers.CSearchResultsObject In m_lastResults
            LBX_Results.Items.Add(o.CodeName)
        Next
    End Sub

    Private Sub closeFind()
        Dim i As Integer = Me.LBX_Results.SelectedIndex
        ' With nothing selected, OK or a double-click focuses the list and selects the first row
        ' instead of closing; a second press then closes with that row.
        If i = -1 Then Me.selectFirstResult() : Exit Sub

        m_resultObject = CType(m_lastResults.Item(i), CCacheTiers.CSearchResultsObject)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub lst_Results_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBX_Results.DoubleClick
        Me.closeFind()
    End Sub

    Private Sub tbx_Search_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbx_Search.TextChanged
        Me.Search(tbx_Search.Text)
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        Me.closeFind()
    End Sub

    Private Sub tbx_Search_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbx_Search.KeyDown
        ' The Down arrow moves from the text box into the result list.
        If e.KeyCode = Keys.Down Then Me.selectFirstResult()
    End Sub

    Private Sub selectFirstResult()
        Me.LBX_Results.Focus()
        ' On an empty list, focus still moves but nothing is selected, so closeFind keeps
        ' declining to close.
        If Me.LBX_Results.Items.Count < 1 Then Exit Sub
        Me.LBX_Results.SelectedIndex = 0
    End Sub

    Private Sub tbx_Search_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tbx_Search.KeyPress
        ' Enter (character 13) in the text box selects the first result rather than closing the
        ' dialog.
        If e.KeyChar = Chr(13) Then Me.selectFirstResult()
    End Sub

    ''' <summary>
    ''' Etant appelé suite à une création, pré-enregistre le résultat de la création avant de fermer la fiche de recherche
    ''' </summary>
    Private Sub frm_Vendor_closing(ByVal sender As Object, ByVal e As CancelEventArgs)
        ' A cancelled close from another handler is respected, and no result is recorded.
        If e.Cancel Then Exit Sub

        ' A vendor without a code leaves the result unchanged and the selector open.
        If CType(CType(CType(sender, FRM_VENDOR).GetVendor, CVendor).Code, String) Is Nothing Then Exit Sub

        ' For Code and QuickSearch, the cache is set to this vendor as a unique exclusive result,
        ' and code, id and name are copied. NameAndCode passes only code and id, so m_Name keeps
        ' its earlier value. Other field types throw.
        Select Case m_typeDeChamps
            Case CCacheTiers.ChampsRecherche.Code

                Dim codeAFIND As String = CType(CType(CType(sender, FRM_VENDOR).GetVendor, CVendor).Code, String)
                Dim iDAFind As String = CType(CType(CType(sender, FRM_VENDOR).GetVendor, CVendor).IDTiers, String)
                Dim nomAFind As String = CType(CType(CType(sender, FRM_VENDOR).GetVendor, CVendor).Nom, String)

                m_Cache.SearchFromCode(codeAFIND, iDAFind, nomAFind, CCacheTiers.typeSearch.UniqueExclusive)

                m_resultObject.m_Code = codeAFIND
                m_resultObject.m_idTiers = iDAFind
                m_resultObject.m_Name = nomAFind

            Case CCacheTiers.ChampsRecherche.QuickSearch

                Dim codeAFIND As String = CType(CType(CType(sender, FRM_VENDOR).GetVendor, CVendor).Code, String)
                Dim iDAFind As String = CType(CType(CType(sender, FRM_VENDOR).GetVendor, CVendor).IDTiers, String)
                Dim nomAFind As String = CType(CType(CType(sender, FRM_VENDOR).GetVendor, CVendor).Nom, String)

                m_Cache.SearchFromCode(codeAFIND, iDAFind, nomAFind, CCacheTiers.typeSearch.UniqueExclusive)

                m_resultObject.m_Code = codeAFIND
                m_resultObject.m_idTiers = iDAFind
                m_resultObject.m_Name = nomAFind

            Case CCacheTiers.ChampsRecherche.NameAndCode
                Dim codeAFIND As String = CType(CType(CType(sender, FRM_VENDOR).GetVendor, CVendor).Code, String)
                Dim iDAFind As String = CType(CType(CType(sender, FRM_VENDOR).GetVendor, CVendor).IDTiers, String)

                m_Cache.searchFromCodeAndName(codeAFIND, iDAFind, CCacheTiers.typeSearch.UniqueExclusive)

                m_resultObject.m_Code = codeAFIND
                m_resultObject.m_idTiers = iDAFind

            Case Else
                Throw New Exception("frm_selecteur.frm_customer_closing: typedechamps non geré")
        End Select
        ' OK tells the caller to read the vendor just recorded through getResult.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ButtonAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        ' Both known cache types return Retry, leaving the caller to choose the creation form.
        Select Case m_typeCache
            Case typeCacheTiers.Customer
                Me.DialogResult = DialogResult.Retry

            Case typeCacheTiers.Vendor
                Me.DialogResult = DialogResult.Retry

            Case Else
                Throw New Exception("FRM_Selecteur.ButtonAdd_Click: typeCache inconnu")
        End Select
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim z As Integer = 0

    End Sub

    Private Sub FRM_Selecteur_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' With selectListe, every activation focuses the list and selects its first row.
        If m_selectListe Then selectFirstResult()
    End Sub

End Class
End Namespace
