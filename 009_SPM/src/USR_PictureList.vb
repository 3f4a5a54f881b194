' Shows the pictures attached either to a reference or to a receipt line in a list view, and lets
' the user add, delete, view and save them through a context menu. A caller picks the mode with
' initRef or initLgne. Each rebuilds the columns, fetches the picture infos and adds one row per
' picture, and both need the rights object that the constructor or the Load handler builds first.
' Each row is tied to its picture info through m_map, which the menu handlers use to find the
' selected picture. Adds and deletes go through updateServer, and picture bytes are fetched lazily
' on open or save.
Imports TalvoVia
Imports SPM_Core
Imports TelteRel

Public Class USR_PictureList

#Region "attributes"
    ''' <summary>
    ''' True in reference mode, False in line mode; it is passed to each picture info created by the
    ''' add handler.
    ''' </summary>
    Private m_isRef As Boolean = True 'pn ou lgne?
    Private m_list As New List(Of CFileInfos_SPM)
    ''' <summary>
    ''' Finds the picture info behind a list row; only addItem fills it and only initCols empties
    ''' it.
    ''' </summary>
    Private m_map As New Dictionary(Of ListViewItem, CFileInfos_SPM)

    ''' <summary>
    ''' Every server call in this control passes this id, in line mode as well.
    ''' </summary>
    Private m_idref As Integer = 0 'quelque soit pn ou ligne, sert à stocker les photos dans le dossier ref
    Private m_idlgne As Integer = 0 'info suppl, ligne, optionnel en cas de lgne
    'en cas de lgne on stocke les infos permettant d'identifier la ligne :
    Private m_sn As String = "", m_bn As String = "", m_in As String = "", m_cond As String = ""
#End Region
    
#Region "initialisation"
    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Try
            ' Exceptions while building the rights here are swallowed; the Load handler builds
            ' them again.
            If Me.DesignMode = False Then
                initDroits()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private m_rights As CUserRights
    Private Sub initDroits()
        If (Me.DesignMode) Then Return

        ' Both the open and the save menus depend on the view right.
        m_rights = New CUserRights(eCategories.Category_PN, eRights.Right_Pictures)
        With m_rights
            Me.ctx_add.Enabled = m_rights.R_Create
            Me.ctx_delete.Enabled = m_rights.R_Delete
            Me.ctx_open.Enabled = m_rights.R_View
            Me.ctx_save.Enabled = m_rights.R_View
        End With
    End Sub


    'en cas de PN
    Public Sub initRef(ByVal idRef As Integer)
        DebutAttente()

        m_isRef = True
        m_idref = idRef

        ' initCols empties both collections and the list view, so a second call replaces the rows
        ' rather than appending to them.
        Me.initCols()
        Me.lv.View = View.Details

        ' m_rights must already be set by initDroits or this line throws; without the view right
        ' the columns stay but nothing is fetched.
        If (Not (m_rights.R_View)) Then FinAttente() : Return

        'on récupère toutes les infos sur les photos
        Dim listPhoto As IList(Of CFileInfos_SPM) = rs_PN.GetPhotosInfos(idRef)
        'on parcourt la liste 
        Dim i As CFileInfos_SPM
        For Each i In listPhoto
            'on les ajoute dans la liste
            addItem(i)
        Next

        FinAttente()
    End Sub

    'en cas de ligne
    Public Sub initLgne(ByVal idlgne As Integer, ByVal idref As Integer, ByVal withPN As Boolean)
        DebutAttente()

        m_isRef = False
        m_idlgne = idlgne
        'on aura aussi besoin de l'id ref et autres infos permettant d'identifier la ligne
        m_idref = idref

        Me.initCols()

        ' List view shows only the first column, the name, so the identifying columns are hidden
        ' when PN data is not requested; otherwise the current view is kept.
        If (Not (withPN)) Then Me.lv.View = View.List

        If (Not (m_rights.R_View)) Then FinAttente() : Return

        Dim a = rs_Receipt.GetPhotosInfos(idlgne, withPN)
        'on récupère les infos sur les photos de ligne
        Me.m_sn = a.sn
        Me.m_bn = a.bn
        Me.m_in = a.IN
        Me.m_cond = a.cond
        Dim listPhoto As IList(Of CFileInfos_SPM) = a.list
        'on parcourt la liste 
        Dim i As CFileInfos_SPM
        For Each i In listPhoto
            'on les ajoute dans la liste
            addItem(i)
        Next

        FinAttente()
    End Sub
#End Region


#Region "subs"
    'init des headers seulement
    Private Sub initCols()
        m_list.Clear()
        m_map.Clear()
        Me.lv.Clear()
        Me.lv.Columns.Clear()
        With Me.lv
            .Columns.Add("Name", 150, HorizontalAlignment.Left)
            .Columns.Add("SN", 100, HorizontalAlignment.Left)
            .Columns.Add("BN", 100, HorizontalAlignment.Left)
            .Columns.Add("IN", 100, HorizontalAlignment.Left)
            .Columns.Add("Cond", 100, HorizontalAlignment.Left)
            .Columns.Add("Size", 100, HorizontalAlignment.Left)
        End With
    End Sub

    'ajout d'un item dans la listView
    Private Sub addItem(ByVal i As CFileInfos_SPM)
        Dim sList As New List(Of String)
        sList.Add(i.Name)
        sList.Add(i.SN)
        sList.Add(i.BN)
        sList.Add(i.IN)
        If (Not (i.Cond Is Nothing)) Then
            ' Dashes are shown as slashes, e.g. "A-B" becomes "A/B"; a Nothing condition goes into
            ' the row as is.
            sList.Add(i.Cond.Replace("-", "/"))
        Else
            sList.Add(i.Cond)
        End If
        sList.Add(i.LengthKb)
        Dim lvi As New ListViewItem(sList.ToArray)
        ' Every row uses the first image of the list view's image list.
        lvi.ImageIndex = 0
        m_map.Add(lvi, i)
        m_list.Add(i)
        Me.lv.Items.Add(lvi)
    End Sub


    Private Sub ctx_add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_add.Click
        Dim OpenFileDialog1 As New OpenFileDialog
        With OpenFileDialog1
            .Title = "Pictures"
            .Multiselect = False
            .CheckFileExists = True
            .Filter = "All supported documents|*.jpeg;*.jpg|All files (*.*)|*.*"
        End With

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            ' Keeps only the text after the last backslash, so "C:\pics\a.jpg" gives "a.jpg".
            Dim filename As String = OpenFileDialog1.FileName.Split("\"c)(OpenFileDialog1.FileName.Split("\"c).Length - 1)


            'loading image
            Dim bData As CImageWrapper
            Dim im As Image
            'on améliore l'image que l'on charge
            Try
                ' Using disposes the loaded image once it is wrapped, which releases the file; the
                ' display image is then built from the wrapper.
                Using src As Image = Image.FromFile(OpenFileDialog1.FileName)
                    bData = New CImageWrapper(src)
                End Using
                im = bData.ToImage
            Catch ex As Exception
                MessageBox.Show(GetLocalStr("Pictures_LoadError"), "Pictures", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Return
            End Try

            Dim i As New CFileInfos_SPM(filename, New CImageWrapper(im), m_sn, m_bn, m_in, m_cond, m_idlgne.ToString, m_isRef)
            ' The size comes from the file on disk, not from the wrapped image.
            i.Length = My.Computer.FileSystem.GetFileInfo(OpenFileDialog1.FileName).Length

            'we should update the server here
            If Me.updateServer(i) Then
                ' A row is added only when the server accepts; a False result is reported as the
                ' picture already existing.
                addItem(i)
            Else
                MessageBox.Show(GetLocalStr("Pictures_AlreadyExist"), "Pictures", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If

        End If

    End Sub
    Private Function updateServer(ByVal i As CFileInfos_SPM) As Boolean
        ' Adding and deleting both call the same save with m_idref, in either mode.
        DebutAttente()
        'btn ajout d'une pj 
        Dim result As Boolean = rs_PN.savePhotos(m_idref, i)
        FinAttente()
        Return result
    End Function

    Private Sub ctx_delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_delete.Click
        Try
            DebutAttente()
            ' With no selection SelectedItems(0) throws, the empty catch ignores it and Finally
            ' still ends the wait state. The row is removed only when the server accepts.
            m_map.Item(Me.lv.SelectedItems(0)).setToDelete()
            If Me.updateServer(m_map.Item(Me.lv.SelectedItems(0))) Then
                Me.lv.Items.Remove(Me.lv.SelectedItems(0))
            End If
        Catch ex As Exception

        Finally
            FinAttente()
        End Try
    End Sub

    Private Sub ctx_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_open.Click
        If (Not (m_rights.R_View)) Then Return
        Try
            DebutAttente()
            'on charge en fenetre auxiliaire une image reduite à 21 cm de haut
            Dim f As New FRM_PictureViewer
            Dim res As CFileInfos_SPM = m_map.Item(Me.lv.SelectedItems(0))
            f.Text = res.Name
            ' Downloaded data is stored on the info, so later opens or saves of the same picture
            ' skip the server.
            If (res.Data Is Nothing) Then
                'on télécharge les donnees
                res.Data = rs_PN.GetPhoto(m_idref, res.getRealFileName)
                ' Return inside the Try still runs the Finally block, so the wait state ends.
                If res.Data Is Nothing Then MessageBox.Show(GetLocalStr("Pictures_LoadError"), "Pictures", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) : Return
            End If
            f.Image = DirectCast(res.Data, CImageWrapper).ToImage
            f.Show()
        Catch ex As Exception
            ' The error shows only when a row was selected, so opening with nothing selected, e.g.
            ' a double-click on empty space, fails silently.
            If Me.lv.SelectedItems.Count > 0 Then MessageBox.Show(GetLocalStr("Pictures_LoadError"), "Pictures", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Finally
            FinAttente()
        End Try
    End Sub

    Private Sub lv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lv.DoubleClick
        ' Going through the same handler keeps the view-right check and the selection handling.
        ctx_open_Click(Nothing, Nothing)
    End Sub

    Private Sub ctx_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_save.Click
        Try
            Dim a As CFileInfos_SPM = m_map.Item(Me.lv.SelectedItems(0))
            Dim sfd As New SaveFileDialog
            sfd.FileName = a.Name
            If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Data is fetched only after the user confirms the dialog; any failure lands in
                ' the catch, which shows its message.
                If a.Data Is Nothing Then a.Data = rs_PN.GetPhoto(m_idref, a.getRealFileName)
                Dim im As Image = DirectCast(a.Data, CImageWrapper).ToImage
                im.Save(sfd.FileName)
            End If
        Catch ex As Exception
            If Me.lv.SelectedItems.Count > 0 Then MessageBox.Show(ex.Message, "Pictures", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub USR_PictureList_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Builds the rights again at load, replacing the object set in the constructor.
        initDroits()
    End Sub
#End Region

End Class
