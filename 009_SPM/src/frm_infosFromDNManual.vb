Imports TalvoVia
Imports TalvoVia.CReceipt
Imports SPM.Module1

''' <summary>
''' Saisie des informations de la réception à créer depuis un bon de livraison manuel (sans
''' commande intersite) : site, magasin et type de réception. Ouverte par FRM_DELIVERY
''' (BTN_CREATERF) ; getInfos rend ce que CReceipt.CreateGeneralInfosFromDNManual lit.
''' </summary>
Public Class frm_infosFromDNManual
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets CBX_SITE_SelectedIndexChanged reload the stores on each site change.
    ''' DropDownList stops free typing, so a selection in any of the three boxes is always an item
    ''' from its bound table.
    ''' </summary>
    Private WithEvents CBX_SITE As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 220}
    Private CBX_STORE As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 220}
    Private CBX_RECEIPTTYPE As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 220}
    ''' <summary>
    ''' Its DialogResult of OK makes a click close the modal dialog with OK once BTN_OK_Click has
    ''' run, unless that handler resets DialogResult to None. Cancel closes without any check.
    ''' </summary>
    Private WithEvents BTN_OK As New Button With {.DialogResult = DialogResult.OK}
    Private BTN_CANCEL As New Button With {.DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = GetLocalStr("Title_ReceiptType")
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False
        MaximizeBox = False
        ClientSize = New Size(360, 150)
        BTN_OK.Text = "OK"
        BTN_CANCEL.Text = "Cancel"
        ' Labels go in column 0, the three combos in column 1 of rows 0 to 2, and the buttons in
        ' column 1 of row 3.
        Dim grille As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .RowCount = 4, .Padding = New Padding(8)}
        grille.Controls.Add(New Label With {.Text = GetLocalStr("Title_Site"), .AutoSize = True}, 0, 0)
        grille.Controls.Add(CBX_SITE, 1, 0)
        grille.Controls.Add(New Label With {.Text = GetLocalStr("Title_Store"), .AutoSize = True}, 0, 1)
        grille.Controls.Add(CBX_STORE, 1, 1)
        grille.Controls.Add(New Label With {.Text = GetLocalStr("Title_ReceiptType"), .AutoSize = True}, 0, 2)
        grille.Controls.Add(CBX_RECEIPTTYPE, 1, 2)
        Dim boutons As New FlowLayoutPanel With {.Dock = DockStyle.Fill}
        boutons.Controls.Add(BTN_OK)
        boutons.Controls.Add(BTN_CANCEL)
        grille.Controls.Add(boutons, 1, 3)
        Controls.Add(grille)
        ' Enter clicks BTN_OK, so the same validation runs. Escape closes with Cancel.
        AcceptButton = BTN_OK
        CancelButton = BTN_CANCEL
    End Sub

    Private Sub frm_infosFromDNManual_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            ' If this call or the sites call fails, the sites-list error below is shown. The form
            ' then stays open with empty or partial lists, which OK refuses.
            Dim types As DataSet = webGeneralData.getListe(RSGeneralData.TypeParametre.TYPEHREF_RECEPTION)
            CBX_RECEIPTTYPE.DisplayMember = "LIBELLE"
            CBX_RECEIPTTYPE.ValueMember = "IDTYPEE"
            CBX_RECEIPTTYPE.DataSource = types.Tables(0)

            ' Sites de l'utilisateur pour une nouvelle réception (id 0).
            Dim sites As DataSet = webReceipt.getListeSites(User.IDUser, 0)
            ' DisplayMember and ValueMember are set before DataSource, so the SelectedIndexChanged
            ' raised by the binding already reads IDTIERS as SelectedValue. The first site's
            ' stores then load at once.
            CBX_SITE.DisplayMember = "NOM"
            CBX_SITE.ValueMember = "IDTIERS"
            CBX_SITE.DataSource = sites.Tables(0)
        Catch ex As Exception
            Dim MyErreur As New FRM_Erreur(ressource.GetString("Error_GettingSitesList"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_SitesList"), FRM_Erreur.MessageErreurIcone.Error)
            MyErreur.ShowDialog()
            MyErreur.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Chaque changement de site recharge ses magasins et sélectionne le magasin par défaut.
    ''' </summary>
    Private Sub CBX_SITE_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CBX_SITE.SelectedIndexChanged
        ' SelectedValue is Nothing when the site list is empty. It is not numeric while it is
        ' still the row object instead of the IDTIERS value. Either way no store query is made.
        If CBX_SITE.SelectedValue Is Nothing OrElse Not IsNumeric(CBX_SITE.SelectedValue) Then Exit Sub
        Try
            Dim depots As DataSet = webSite.getListeDepots(CInt(CBX_SITE.SelectedValue), User.IDUser)
            CBX_STORE.DisplayMember = "NOM"
            CBX_STORE.ValueMember = "IDTIERS"
            CBX_STORE.DataSource = depots.Tables(0)
            ' If several rows have DEFAULT true, the last one stays selected. If none does, the
            ' selection made by the binding stays. A DBNull in DEFAULT makes CBool throw, which
            ' the Catch below reports.
            For Each ligne As DataRow In depots.Tables(0).Rows
                If CBool(ligne("DEFAUT")) Then CBX_STORE.SelectedValue = ligne("IDTIERS")
            Next
        Catch ex As Exception
            Dim FRMError As New FRM_Erreur(ressource.GetString("Error_GettingStoresList"), ex.Message + vbCr + ex.StackTrace, ressource.GetString("Title_Site"), FRM_Erreur.MessageErreurIcone.Error)
            FRMError.ShowDialog()
            FRMError.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Les trois choix sont obligatoires : sans l'un d'eux la fenêtre reste ouverte.
    ''' </summary>
    Private Sub BTN_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTN_OK.Click
        ' SelectedIndex is -1 when a box has no item, for example when the store list of a site is
        ' empty.
        If CBX_SITE.SelectedIndex = -1 OrElse CBX_STORE.SelectedIndex = -1 OrElse CBX_RECEIPTTYPE.SelectedIndex = -1 Then
            MessageBox.Show(ressource.GetString("Various_FieldCompulsory"), Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Setting None cancels the close that the button's DialogResult would cause, so
            ' ShowDialog does not return yet.
            DialogResult = DialogResult.None
        End If
    End Sub

    ''' <summary>
    ''' Meant to be read after ShowDialog returns OK. With no selection, CInt(Nothing) gives 0 for
    ''' that id.
    ''' </summary>
    Public Function getInfos() As CRFFromDNManualInfos
        Dim infos As New CRFFromDNManualInfos
        infos.idSite = CInt(CBX_SITE.SelectedValue)
        infos.idStore = CInt(CBX_STORE.SelectedValue)
        ' Text holds the displayed NOM of the selected store, not its id.
        infos.Store = CBX_STORE.Text
        infos.idTypee = CInt(CBX_RECEIPTTYPE.SelectedValue)
        Return infos
    End Function

End Class
