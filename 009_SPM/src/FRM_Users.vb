' Manages user groups, their users and each group's rights. On load, a two-level tree is built
' from webUser.getListe, with group nodes at the root and user nodes under them. Selecting a group
' fetches its rights with webGroup.getRights into the FPS_RIGHTS sheet, and each category row
' there can expand into a child view of sub-rights. Checkbox and menu edits set Changement, and
' the changed rows go to webGroup.modifyRight before the selection moves or the form closes. User
' creation and modification run in FRM_User child windows whose Closing event is routed back here
' to call webUser.save or webUser.modify and patch the tree.
Imports TalvoVia
Imports VelveVik

''' <summary>
''' The tree has two levels. A root node is a group whose Tag is the group ID, and a child node is a
''' user whose Tag is the user ID. Nearly every handler tells them apart with SelectedNode.Parent Is
''' Nothing, so adding a deeper level would change the meaning of these tests.
''' </summary>
Public Class FRM_Users
    ' ***************************************************** 
    '               Constantes
    ' *****************************************************

    ' Index des colonnes de FPS_RIGHTS
    Private Const FPS_COL_RIGHTS_IDDROIT As Integer = 0
    Private Const FPS_COL_RIGHTS_LIBELLE As Integer = 1
    Private Const FPS_COL_RIGHTS_VIEW As Integer = 2
    Private Const FPS_COL_RIGHTS_CREATE As Integer = 3
    Private Const FPS_COL_RIGHTS_MODIFY As Integer = 4
    Private Const FPS_COL_RIGHTS_DELETE As Integer = 5
    Private Const FPS_COL_RIGHTS_IDCATEGORIE As Integer = 6


    ''' <summary>
    ''' Written by FRM_INPUT_Closing while the input dialog closes, and read by
    ''' CTXMNU_NEW_GROUP_Click once ShowDialog returns. It is a field rather than a local because
    ''' the value crosses from the event handler back to the caller. Nothing in this class clears it
    ''' between two calls.
    ''' </summary>
    Private Groupe As String 'Nom du groupe renvoyé par Frm_Input

    ' ***************************************************** 
    '               Variables génériques
    ' *****************************************************

    Private Changement As Boolean = False
    ''' <summary>
    ''' Chargement is True while the sheet is being filled by code (during Load and inside
    ''' AfficheInfosDroits), and FPS_RIGHTS_ButtonClicked skips its cascade logic while it is set.
    ''' Changement, declared just above, marks unsaved rights edits for the selected group. It is
    ''' cleared on each tree selection and set by every checkbox click or bulk menu action.
    ''' </summary>
    Private Chargement As Boolean = False
    ''' <summary>
    ''' Holds the FRM_User windows opened from this form. FRM_Users_Closing closes each of them in
    ''' turn and cancels its own closing if one of them ends with DialogResult Abort.
    ''' </summary>
    Private FenetresEnfants As New ArrayList

    ' ***************************************************** 
    '               Gestion de la fenetre
    ' *****************************************************

    Public Sub New()

        ' Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

    End Sub

    Private Sub FRM_Users_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub

    ''' <summary>
    ''' Allows one FRM_Users per MDI parent. If another instance is already among the MDI children,
    ''' this new instance disposes itself and brings the existing one to the front; otherwise it
    ''' shows itself. MdiParent must be set before calling, since Me.MdiParent.MdiChildren is read
    ''' at once.
    ''' </summary>
    Public Sub open()
        Dim F As Form
        For Each F In Me.MdiParent.MdiChildren
            ' F IsNot Me excludes this instance itself, which may already be listed among the MDI
            ' children once its MdiParent is set.
            If TypeOf (F) Is FRM_Users And F IsNot Me Then
                'Cette fenêtre est déjà lancée
                Me.Dispose()
                F.Activate()
                Exit Sub
            End If
        Next

        F = Nothing
        Me.Show()
    End Sub

    ''' <summary>
    ''' Chargement is raised first so that any ButtonClicked events fired while the sheet is set up
    ''' are ignored. InitMenu sets menu visibility from the current user's rights. InitArbre then
    ''' fills the tree and may disable New User when no group exists. MiseEnFormeSpread configures
    ''' the rights grid last, and Chargement is lowered only after every step.
    ''' </summary>
    Private Sub FRM_Users_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Chargement = True
        DebutAttente()
        InitStyle(Me)
        InitMenuExtender(MenuExtender1)
        AfficheIcones()
        InitMenu()
        InitArbre()
        MiseEnFormeSpread()
        FinAttente()
        Chargement = False
    End Sub

    ''' <summary>
    ''' Child windows are closed before anything is saved. If any child reports DialogResult Abort
    ''' after Close, this form's closing is cancelled and the pending rights are not sent. Otherwise
    ''' any rights edited since the last selection are saved for the group that is still selected.
    ''' </summary>
    Private Sub FRM_Users_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Ferme toutes les fenêtres filles ouvertes
        Dim F As Form
        ' Activate before Close brings each child to the front, so any prompt it raises while
        ' closing is shown over it.
        For Each F In FenetresEnfants
            F.Activate()
            F.Close()

            ' Vérifie si la fenêtre fille n'est pas restée ouverte
            If F.DialogResult = Windows.Forms.DialogResult.Abort Then
                e.Cancel = True
                Exit Sub
            End If
        Next

        ' Leaves cell edit mode before the DataSet changes are gathered, so the value in a cell
        ' that is still being edited takes part in GetChanges.
        FPS_RIGHTS.EditMode = False

        ' Met à jour les droits s'il a y eu des modifications

        If Changement Then
            DebutAttente()
            Try
                ' Only the changed rows of the bound DataSet are sent, keyed by the Tag of the
                ' selected group node. Changement is reset on every selection, so the selected
                ' node is the group whose rights are on screen. Every exception type is caught
                ' here, so a failed save shows an error and the form still closes.
                webGroup.modifyRight(CInt(TREE_USERS.SelectedNode.Tag), CType(FPS_RIGHTS_Sheet1.DataSource, DataSet).GetChanges)
            Catch ex As Exception
                Dim FRM_ErreurModifDroit As New FRM_Erreur(ressource.GetString("Error_ModifyingRights"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_Rights"), FRM_Erreur.MessageErreurIcone.Error)
                FRM_ErreurModifDroit.ShowDialog()
                FRM_ErreurModifDroit.Dispose()
            End Try
            FinAttente()

        End If

    End Sub

    ''' <summary>
    ''' Attached with AddHandler to each FRM_User opened for creation or modification, and runs when
    ''' that child is closing. Only DialogResult Yes leads to a server call. Setting e.Cancel keeps
    ''' the child open so the user can correct a duplicate name or login and validate again.
    ''' </summary>
    Private Sub FRM_USER_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Supprime la fenêtre de la ArrayList
        Dim MODIF_USER As FRM_User = CType(sender, FRM_User)

        ' Vérifie si le formulaire a été validé
        If MODIF_USER.DialogResult = System.Windows.Forms.DialogResult.Yes Then
            DebutAttente()
            ' The edited CUser is read from the child before the mode switch, and the same object
            ' receives the new ID in creation mode.
            Dim UtilisateurModifie As CUser = MODIF_USER.GetSetUtilisateur

            ' The child's opening mode selects webUser.save for a new user or webUser.modify for
            ' an existing one. Any other mode does no server call and lets the child close.
            Select Case MODIF_USER.GetModeOuverture
                Case SPM_Core.Module1.ModeOuverture.Creation 'Mode d'ouverture ajout

                    Try
                        ' The value returned by save is written into IDUser before being tested.
                        ' As handled below, -1 means the name is already used, -2 means the login
                        ' is already used, and any other value is taken as the new user's ID.
                        UtilisateurModifie.IDUser = webUser.save(UtilisateurModifie, User.IDUser)
                        Select Case UtilisateurModifie.IDUser
                            Case -1
                                ' Nom utilisateur déjà utilisé

                                ' Message d'erreur
                                Dim FRM_Info As New FRM_InfoErreur(ressource.GetString("Title_User"), ressource.GetString("Error_ExistingUserName"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, CType(0, Mode), False)
                                FRM_Info.ShowDialog()
                                FRM_Info.Dispose()

                                ' Annulation de la fermeture de la fenêtre
                                e.Cancel = True
                            Case -2
                                ' Login utilisateur déjà utilisé

                                ' Message d'erreur
                                Dim FRM_Info As New FRM_InfoErreur(ressource.GetString("Title_User"), ressource.GetString("Error_ExistingUserLogin"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, CType(0, Mode), False)
                                FRM_Info.ShowDialog()
                                FRM_Info.Dispose()

                                ' Annulation de la fermeture de la fenêtre
                                e.Cancel = True
                            Case Else
                                ' Utilisateur ajouté avec succès

                                Dim NewNode As New TreeNode(MODIF_USER.GetNomPrenom)
                                NewNode.Tag = UtilisateurModifie.IDUser
                                ' The new node is added under every root node whose Tag equals
                                ' IDGroupe. Tag is an Object, so the equality test is late-bound.
                                ' Example: a user saved into group 7 appears under the root tagged
                                ' 7. If no group node matches, the tree is left unchanged.
                                For Each node As TreeNode In TREE_USERS.Nodes

                                    If node.Tag = UtilisateurModifie.IDGroupe Then
                                        node.Nodes.Add(NewNode)
                                    End If

                                Next

                        End Select

                    Catch exSOAP As System.Web.Services.Protocols.SoapException
                        Dim FRM_ErreurAjoutUser As New FRM_Erreur(ressource.GetString("Error_SavingUser"), exSOAP.Message & vbCr & exSOAP.StackTrace, ressource.GetString("Title_User"), FRM_Erreur.MessageErreurIcone.Error)
                        FRM_ErreurAjoutUser.ShowDialog()
                        FRM_ErreurAjoutUser.Dispose()

                        ' This assigns the DialogResult of this FRM_Users form, not of the child.
                        ' e.Cancel keeps the child window open after the SOAP failure.
                        DialogResult = Windows.Forms.DialogResult.No
                        e.Cancel = True
                    End Try

                Case SPM_Core.Module1.ModeOuverture.Modification 'Mode d'ouverture modification

                    Try
                        ' modify uses the same return codes as save: -1 for a duplicate name, -2
                        ' for a duplicate login, and any other value means success.
                        Dim retour As Integer = webUser.modify(UtilisateurModifie, User.IDUser)

                        Select Case retour
                            Case -1
                                ' Nom utilisateur déjà utilisé

                                ' Message d'erreur
                                Dim FRM_Info As New FRM_InfoErreur(ressource.GetString("Title_User"), ressource.GetString("Error_ExistingUserName"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, 0, False)
                                FRM_Info.ShowDialog()
                                FRM_Info.Dispose()

                                ' Annulation de la fermeture de la fenêtre
                                e.Cancel = True
                            Case -2
                                ' Login utilisateur déjà utilisé

                                ' Message d'erreur
                                Dim FRM_Info As New FRM_InfoErreur(ressource.GetString("Title_User"), ressource.GetString("Error_ExistingUserLogin"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, CType(0, Mode), False)
                                FRM_Info.ShowDialog()
                                FRM_Info.Dispose()

                                ' Annulation de la fermeture de la fenêtre
                                e.Cancel = True
                            Case Else
                                ' Vérifie si le changement de groupe a été pris en compte
                                Dim NoeudUser As TreeNode = TrouveNoeudUtilisateur(UtilisateurModifie.IDUser)

                                ' Example: user 12 moved from group 3 to group 5. The node's
                                ' parent Tag is 3 and IDGroupe is 5, so a new node tagged 12 is
                                ' added under the root tagged 5 and the old node under 3 is
                                ' removed. When the group is unchanged, only the label is
                                ' refreshed if the name changed. If the node is not found, the
                                ' tree is left as it is.
                                If NoeudUser IsNot Nothing AndAlso NoeudUser.Parent.Tag <> UtilisateurModifie.IDGroupe Then

                                    Dim NewNode As New TreeNode(MODIF_USER.GetNomPrenom)
                                    NewNode.Tag = UtilisateurModifie.IDUser
                                    For Each node As TreeNode In TREE_USERS.Nodes

                                        If node.Tag = UtilisateurModifie.IDGroupe Then
                                            node.Nodes.Add(NewNode)
                                        End If

                                    Next

                                    ' The old node is removed after the new one is added, so the
                                    ' user stays visible in the tree throughout the update.
                                    NoeudUser.Remove()

                                ElseIf NoeudUser IsNot Nothing AndAlso NoeudUser.Text <> MODIF_USER.GetNomPrenom Then
                                    NoeudUser.Text = MODIF_USER.GetNomPrenom
                                End If
                        End Select

                    Catch exSOAP As System.Web.Services.Protocols.SoapException
                        Dim FRM_ErreurModifUser As New FRM_Erreur(ressource.GetString("Error_ModifyingUser"), exSOAP.Message & vbCr & exSOAP.StackTrace, ressource.GetString("Title_User"), FRM_Erreur.MessageErreurIcone.Error)
                        FRM_ErreurModifUser.ShowDialog()
                        FRM_ErreurModifUser.Dispose()

                        DialogResult = Windows.Forms.DialogResult.No
                        e.Cancel = True
                    End Try

            End Select
            FinAttente()
        End If
        MODIF_USER = Nothing

    End Sub

    ' Renvoie le noeud utilisateur portant cet ID, ou Nothing
    Private Function TrouveNoeudUtilisateur(ByVal IDUser As Integer) As TreeNode
        ' Searches only group nodes and their direct children, which is the shape InitArbre
        ' builds, and returns the first node whose Tag matches. CInt needs every user Tag to
        ' convert to an integer.
        For Each noeudGroupe As TreeNode In TREE_USERS.Nodes
            For Each noeud As TreeNode In noeudGroupe.Nodes
                If CInt(noeud.Tag) = IDUser Then Return noeud
            Next
        Next
        Return Nothing
    End Function

    ' ***************************************************** 
    '               Evénements de l'arborescence
    ' *****************************************************

    Private Sub TREE_USERS_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TREE_USERS.AfterSelect

        ' For a group, the rights are reloaded with Chargement raised, so the values written by
        ' code do not count as user edits. Changement is reset in both branches because
        ' TREE_USERS_BeforeSelect has already sent the pending edits of the previous group.
        If e.Node.Parent Is Nothing Then
            ' Un groupe est sélectionné

            Changement = False
            Chargement = True
            AfficheInfosDroits()
            Chargement = False

            FPS_RIGHTS.Visible = True
            CTXMNU_VIEW.Visible = False
            ' Only items that InitMenu made visible are enabled, so actions hidden by the current
            ' user's rights stay unavailable.
            If CTXMNU_NEW_USER.Visible = True Then CTXMNU_NEW_USER.Enabled = True
            If CTXMNU_NEW_GROUP.Visible = True Then CTXMNU_NEW_GROUP.Enabled = True
            If CTXMNU_MODIFY.Visible = True Then CTXMNU_MODIFY.Enabled = True
            If CTXMNU_DEL.Visible = True Then CTXMNU_DEL.Enabled = True
            LBL_USERS.Visible = False
        Else
            ' Un utilisateur est sélectionné

            Changement = False
            ' A user node has no rights sheet of its own. The grid is hidden, the View item is
            ' offered, and LBL_USERS is shown in its place.
            FPS_RIGHTS.Visible = False
            CTXMNU_VIEW.Visible = True
            CTXMNU_VIEW.Enabled = True
            If CTXMNU_NEW_USER.Visible = True Then CTXMNU_NEW_USER.Enabled = True
            If CTXMNU_NEW_GROUP.Visible = True Then CTXMNU_NEW_GROUP.Enabled = True
            If CTXMNU_MODIFY.Visible = True Then CTXMNU_MODIFY.Enabled = True
            If CTXMNU_DEL.Visible = True Then CTXMNU_DEL.Enabled = True
            LBL_USERS.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Only user nodes react to a double-click. The modify window is preferred when the current
    ''' user holds the Modify right (the item is visible); otherwise the read-only view opens. A
    ''' node must be selected, because SelectedNode.Parent is read without a null check.
    ''' </summary>
    Private Sub TREE_USERS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TREE_USERS.DoubleClick
        'Ouvre la fenêtre de modif d'un utilisateur
        If TREE_USERS.SelectedNode.Parent IsNot Nothing Then
            If CTXMNU_MODIFY.Visible = True Then
                CTXMNU_MODIFY_Click(sender, e)
            Else
                CTXMNU_VIEW_Click(sender, e)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Only user nodes start a drag, and the empty branch makes group nodes ignore ItemDrag. The
    ''' TreeNode itself is the drag data, which DragDrop reads back by its type name.
    ''' </summary>
    Private Sub TREE_USERS_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TREE_USERS.ItemDrag

        ' Initialise le drag du noeud
        'Si c'est un seul node utilisateur qui est sélectionné 
        Dim SelectedNode As TreeNode
        SelectedNode = CType(e.Item, TreeNode)
        If SelectedNode.Parent Is Nothing Then

        Else
            Me.DoDragDrop(e.Item, DragDropEffects.Move)

        End If

    End Sub

    ''' <summary>
    ''' Move is accepted for any dragged data. Filtering happens in TREE_USERS_DragDrop, which acts
    ''' only on a valid TreeNode dropped on a group.
    ''' </summary>
    Private Sub TREE_USERS_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TREE_USERS.DragEnter

        ' Vérifie que l'évènement est déclanché par le déplacement d'un node
        e.Effect = DragDropEffects.Move

    End Sub

    ''' <summary>
    ''' The drop is applied only when the target is a group node, the source is a TreeNode, and the
    ''' two are different. Dropping on a user node or on blank space does nothing.
    ''' </summary>
    Private Sub TREE_USERS_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TREE_USERS.DragDrop
        DebutAttente()
        ' Déclaration de variables
        Dim destinationpoint As Point
        Dim destinationnode As TreeNode
        Dim sourcenode As TreeNode

        ' Récupère les nodes
        destinationpoint = Me.TREE_USERS.PointToClient(New Point(e.X, e.Y))
        destinationnode = Me.TREE_USERS.GetNodeAt(destinationpoint)
        sourcenode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

        ' Traite que si on est pas sur sa propre node ou si je tente un drag & drop dans le drag & drop
        If destinationnode IsNot Nothing AndAlso sourcenode IsNot Nothing AndAlso Not destinationnode.Equals(sourcenode) AndAlso destinationnode.Parent Is Nothing Then

            Try
                'On modifie ici la base de données avant de modifier l'intreface
                webUser.ChangeGroupe(CInt(sourcenode.Tag), CInt(destinationnode.Tag), User.IDUser)

                ' A node cannot have two parents, so a clone carrying the same Text and Tag is
                ' added to the target group and the original is then removed. The target is
                ' expanded so the moved user is visible.
                destinationnode.Nodes.Add(sourcenode.Clone)
                destinationnode.Expand()
                sourcenode.Remove()


            Catch exSOAPChangementGroupe As System.Web.Services.Protocols.SoapException

                Dim FRM_ErreurModifGroupe As New FRM_Erreur(ressource.GetString("Error_ModifyingUserGroup"), exSOAPChangementGroupe.Message & vbCr & exSOAPChangementGroupe.StackTrace, ressource.GetString("Title_User"), FRM_Erreur.MessageErreurIcone.Error)
                FRM_ErreurModifGroupe.ShowDialog()
                FRM_ErreurModifGroupe.Dispose()

            End Try

        End If
        FinAttente()
    End Sub

    ''' <summary>
    ''' Keeps rights consistent after a checkbox click. Unchecking View clears the other rights, and
    ''' checking Create, Modify or Delete forces View. On a sub-right row, checking also pushes
    ''' rights up to its parent category row. The cascade runs only outside Chargement. Changement
    ''' is set at the end for any button click, so the next selection change or close sends the
    ''' rights.
    ''' </summary>
    Private Sub FPS_RIGHTS_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles FPS_RIGHTS.ButtonClicked

        ' Vérifie qu'il ne s'agit pas d'une modification par chargement de la feuille de style
        Dim lignee As Integer
        If Not Chargement Then

            ' Only checkbox editors take part in the cascade. e.View.Parent Is Nothing identifies
            ' a top-level category row in FPS_RIGHTS_Sheet1; any other view is the child view of a
            ' category.
            If TypeOf e.EditingControl Is FarPoint.Win.FpCheckBox Then
                'Vérifie s'il s'agit d'un groupe

                If e.View.Parent Is Nothing Then

                    ' Met à jour la feuille de style en fonction du changement
                    Select Case (e.Column)
                        Case FPS_COL_RIGHTS_VIEW

                            ' ActiveCell.Value already holds the state after the click. Unchecking
                            ' View on a category clears that category's Create, Modify and Delete,
                            ' and all four rights of each of its sub-rights. Example: a child view
                            ' with 3 rows sets columns 2 to 5 to 0 on rows 0, 1 and 2.
                            If Not FPS_RIGHTS_Sheet1.ActiveCell.Value Then

                                FPS_RIGHTS_Sheet1.Cells(e.Row, FPS_COL_RIGHTS_CREATE).Value = 0
                                FPS_RIGHTS_Sheet1.Cells(e.Row, FPS_COL_RIGHTS_MODIFY).Value = 0
                                FPS_RIGHTS_Sheet1.Cells(e.Row, FPS_COL_RIGHTS_DELETE).Value = 0

                                For lignee = 0 To FPS_RIGHTS_Sheet1.GetChildView(e.Row, 0).RowCount - 1
                                    FPS_RIGHTS_Sheet1.GetChildView(e.Row, 0).Cells(lignee, 2).Value = 0
                                    FPS_RIGHTS_Sheet1.GetChildView(e.Row, 0).Cells(lignee, 3).Value = 0
                                    FPS_RIGHTS_Sheet1.GetChildView(e.Row, 0).Cells(lignee, 4).Value = 0
                                    FPS_RIGHTS_Sheet1.GetChildView(e.Row, 0).Cells(lignee, 5).Value = 0
                                Next
                            End If

                        Case FPS_COL_RIGHTS_CREATE

                            ' A right without View is not allowed, so checking Create also checks
                            ' the category's View.
                            If FPS_RIGHTS_Sheet1.ActiveCell.Value Then FPS_RIGHTS_Sheet1.Cells(e.Row, FPS_COL_RIGHTS_VIEW).Value = 1

                        Case FPS_COL_RIGHTS_MODIFY

                            ' Checking Modify forces View. Unchecking it clears Create, Modify and
                            ' Delete on every sub-right of the category, but leaves the category's
                            ' own Create and Delete untouched.
                            If FPS_RIGHTS_Sheet1.ActiveCell.Value Then
                                FPS_RIGHTS_Sheet1.Cells(e.Row, FPS_COL_RIGHTS_VIEW).Value = 1
                            Else

                                For lignee = 0 To FPS_RIGHTS_Sheet1.GetChildView(e.Row, 0).RowCount - 1
                                    FPS_RIGHTS_Sheet1.GetChildView(e.Row, 0).Cells(lignee, 3).Value = 0
                                    FPS_RIGHTS_Sheet1.GetChildView(e.Row, 0).Cells(lignee, 4).Value = 0
                                    FPS_RIGHTS_Sheet1.GetChildView(e.Row, 0).Cells(lignee, 5).Value = 0
                                Next


                            End If

                        Case FPS_COL_RIGHTS_DELETE
                            If FPS_RIGHTS_Sheet1.ActiveCell.Value Then FPS_RIGHTS_Sheet1.Cells(e.Row, FPS_COL_RIGHTS_VIEW).Value = 1

                    End Select
                Else
                    ' Si c'est une fille

                    ' action en fonction de la colones
                    Select Case e.Column
                        'Si l'utilisateur désire donné des droits à par tir du su père if faut cocher le reste 
                        'Tout désefectionné
                        Case FPS_COL_RIGHTS_VIEW
                            ' On a sub-right row, unchecking View clears that row's other three
                            ' rights. Checking it sets View on the parent category row.
                            If Not e.View.Sheets(0).ActiveCell.Value Then
                                e.View.Sheets(0).Cells(e.Row, FPS_COL_RIGHTS_CREATE).Value = 0
                                e.View.Sheets(0).Cells(e.Row, FPS_COL_RIGHTS_MODIFY).Value = 0
                                e.View.Sheets(0).Cells(e.Row, FPS_COL_RIGHTS_DELETE).Value = 0
                            Else
                                ' ParentRowIndex is a model row index, while the top sheet was
                                ' sorted by label in AfficheInfosDroits, so it is mapped to the
                                ' displayed row before writing. Example: model row 4 displayed at
                                ' row 1 after sorting means the parent's cells are written on row
                                ' 1.
                                Dim viewgroup As Integer = e.View.Sheets(0).Parent.GetViewRowFromModelRow(e.View.Sheets(0).ParentRowIndex)
                                FPS_RIGHTS_Sheet1.Cells(viewgroup, e.Column).Value = 1

                            End If

                        Case FPS_COL_RIGHTS_CREATE
                            'si une case est coché on passe en consultation et modif
                            If e.View.Sheets(0).ActiveCell.Value Then


                                e.View.Sheets(0).Cells(e.Row, FPS_COL_RIGHTS_VIEW).Value = 1

                                'cocher les cases modification et consultation du père
                                Dim viewgroup As Integer = e.View.Sheets(0).Parent.GetViewRowFromModelRow(e.View.Sheets(0).ParentRowIndex)
                                ' Checking Create on a sub-right sets the parent category's View
                                ' and Modify, not its Create. The Modify and Delete branches below
                                ' follow the same rule.
                                FPS_RIGHTS_Sheet1.Cells(viewgroup, FPS_COL_RIGHTS_VIEW).Value = 1
                                FPS_RIGHTS_Sheet1.Cells(viewgroup, FPS_COL_RIGHTS_MODIFY).Value = 1


                            End If


                        Case FPS_COL_RIGHTS_MODIFY
                            If e.View.Sheets(0).ActiveCell.Value Then
                                ' si l'utilisateur à choisie de coché modifier on passe en consulter
                                e.View.Sheets(0).Cells(e.Row, FPS_COL_RIGHTS_VIEW).Value = 1
                                'cocher les cases modification et consultation du père
                                Dim viewgroup As Integer = e.View.Sheets(0).Parent.GetViewRowFromModelRow(e.View.Sheets(0).ParentRowIndex)
                                FPS_RIGHTS_Sheet1.Cells(viewgroup, FPS_COL_RIGHTS_VIEW).Value = 1
                                FPS_RIGHTS_Sheet1.Cells(viewgroup, FPS_COL_RIGHTS_MODIFY).Value = 1


                            End If

                        Case FPS_COL_RIGHTS_DELETE

                            If e.View.Sheets(0).ActiveCell.Value Then
                                'si l'utilisateur coche supprimer 
                                e.View.Sheets(0).Cells(e.Row, FPS_COL_RIGHTS_VIEW).Value = 1


                                'cocher les cases modification et consultation du père
                                Dim viewgroup As Integer = e.View.Sheets(0).Parent.GetViewRowFromModelRow(e.View.Sheets(0).ParentRowIndex)
                                FPS_RIGHTS_Sheet1.Cells(viewgroup, FPS_COL_RIGHTS_VIEW).Value = 1
                                FPS_RIGHTS_Sheet1.Cells(viewgroup, FPS_COL_RIGHTS_MODIFY).Value = 1


                            End If


                    End Select
                End If


            End If
        End If


        ' Le tableau a subit une modif, on rentre en mode modif
        Changement = True
    End Sub

    ''' <summary>
    ''' Runs while SelectedNode is still the old group, so the pending edits are sent to the right
    ''' group before the selection moves. TREE_USERS_AfterSelect then resets Changement and reloads
    ''' the sheet. A SOAP failure is reported, but the selection still changes and the unsent edits
    ''' are replaced when the sheet reloads.
    ''' </summary>
    Private Sub TREE_USERS_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TREE_USERS.BeforeSelect
        ' Sauvegarde les modifs avant de changer de groupe visualisé

        If Changement Then
            DebutAttente()

            Try
                webGroup.modifyRight(CInt(TREE_USERS.SelectedNode.Tag), CType(FPS_RIGHTS_Sheet1.DataSource, DataSet).GetChanges)
            Catch exModifDroit As System.Web.Services.Protocols.SoapException

                Dim FRM_ErreurModifDroit As New FRM_Erreur(ressource.GetString("Error_ModifyingRights"), exModifDroit.Message & vbCr & exModifDroit.StackTrace, ressource.GetString("Title_Rights"), FRM_Erreur.MessageErreurIcone.Error)
                FRM_ErreurModifDroit.ShowDialog()
                FRM_ErreurModifDroit.Dispose()
            End Try
            FinAttente()
        End If
    End Sub

    ' Evénément lors du changement de taille des colonnes de la feuille de style
    Private Sub FPS_RIGHTS_ColumnWidthChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles FPS_RIGHTS.ColumnWidthChanged

        ' Copies each top-level column width onto every non-empty child view, so child checkboxes
        ' stay under their headers. The label column is narrowed by the child's row header width.
        ' Example: a top label of 300 and a child row header of 35 give a child label of 265. Only
        ' FirstColumn of each changed extent is copied.
        Dim ligne As Integer

        For ligne = 0 To FPS_RIGHTS_Sheet1.RowCount - 1
            If FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).RowCount <> 0 Then
                Dim colonne As FarPoint.Win.Spread.ColumnWidthChangeExtents
                For Each colonne In e.ColumnList
                    If colonne.FirstColumn = FPS_COL_RIGHTS_LIBELLE Then
                        FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Columns(colonne.FirstColumn).Width = FPS_RIGHTS_Sheet1.Columns(colonne.FirstColumn).Width - FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).RowHeader.Columns(0).Width
                    Else

                        FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Columns(colonne.FirstColumn).Width = FPS_RIGHTS_Sheet1.Columns(colonne.FirstColumn).Width
                    End If
                Next
            End If
        Next
    End Sub

    ' Sélection du noeud par click droit
    Private Sub TREE_USERS_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TREE_USERS.MouseDown

        ' A right click selects the node under the cursor, so the context menu acts on that node.
        ' Changing the selection fires BeforeSelect and AfterSelect as usual. Clicking blank space
        ' leaves no selection and disables the items that need one.
        If e.Button = MouseButtons.Right Then
            Me.TREE_USERS.SelectedNode = Me.TREE_USERS.GetNodeAt(e.X, e.Y)
            If Me.TREE_USERS.SelectedNode Is Nothing Then
                CTXMNU_VIEW.Enabled = False
                CTXMNU_MODIFY.Enabled = False
                CTXMNU_DEL.Enabled = False
            End If
        End If
    End Sub


    ' ***************************************************** 
    '               Evénements du menu contextuel
    ' *****************************************************

    Private Sub CTXMNU_VIEW_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_VIEW.Click

        ' Opens a read-only FRM_User filled from webUser.getInfosByID. No Closing handler is
        ' attached because this mode saves nothing. The window joins FenetresEnfants only when its
        ' open method returns True.
        Dim usermodifutilisateur As FRM_User
        DebutAttente()
        Try
            usermodifutilisateur = New FRM_User(SPM_Core.Module1.ModeOuverture.Consultation, -1)
            usermodifutilisateur.MdiParent = Me.MdiParent

            'Appelle du webservice pour obtenir les infos de l'utilisateur

            usermodifutilisateur.GetSetUtilisateur = webUser.getInfosByID(CInt(TREE_USERS.SelectedNode.Tag))
            If usermodifutilisateur.open Then
                FenetresEnfants.Add(usermodifutilisateur)
            End If
        Catch exSOAP As System.Web.Services.Protocols.SoapException
            Dim FRM_ErreurVisUser As New FRM_Erreur(ressource.GetString("Error_GettingUserInfo"), exSOAP.Message & vbCr & exSOAP.StackTrace, ressource.GetString("Title_User"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_ErreurVisUser.ShowDialog()
            FRM_ErreurVisUser.Dispose()
        End Try

        FinAttente()
    End Sub

    Private Sub CTXMNU_NEW_USER_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_NEW_USER.Click

        ' *****************************************************
        ' Si le nombre d'uilisateurs maxi est dépassé, on affiche une erreur et on ne peut pas ajouter d'utilisateur
        ' *****************************************************
        If SPM_Core.Module1.rs_User.AllowNewUser(False) = False Then
            Dim aff_license As New FormLicenceExpired()
            aff_license.Label_Info.Text = GetLocalStr("TooManyUsers")
            aff_license.ShowDialog()
            Exit Sub
        End If
        ' *****************************************************


        Dim FenetreUser As FRM_User
        ' Stays -1 only when nothing is selected, and then no window opens. For a user node, the
        ' parent group's ID is used, so the new user is created in that user's group.
        Dim IDGroupe As Integer = -1

        If TREE_USERS.SelectedNode Is Nothing Then
            MessageBox.Show(ressource.GetString("Message_Users_SelectOneGroupe"), ressource.GetString("Title_Users_SelectOneGroupe"), MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Else
            'verifier si c'est un groupe 
            If TREE_USERS.SelectedNode.Parent Is Nothing Then
                IDGroupe = CInt(TREE_USERS.SelectedNode.Tag)
            Else

                IDGroupe = CInt(TREE_USERS.SelectedNode.Parent.Tag)
            End If

            'On passe en paramètre l'ID du groupe choisi
            FenetreUser = New FRM_User(SPM_Core.Module1.ModeOuverture.Creation, IDGroupe)
            FenetreUser.MdiParent = Me.MdiParent
            ' Routes the child's Closing to FRM_USER_Closing, where the user is saved and the tree
            ' is updated once the child is validated.
            AddHandler FenetreUser.Closing, AddressOf FRM_USER_Closing
            ' The child is shown without a modal loop, so this handler returns at once and all
            ' saving happens later in FRM_USER_Closing.
            FenetreUser.Show()
            FenetresEnfants.Add(FenetreUser)

        End If

    End Sub

    ' Créer un nouveau groupe
    Private Sub FRM_INPUT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Reads the typed value while the dialog is closing, before the caller disposes it after
        ' ShowDialog.
        Groupe = CType(sender, FRM_Input).Valeur

    End Sub

    Private Sub CTXMNU_NEW_GROUP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_NEW_GROUP.Click
        Dim REPONSE_GROUPE As FRM_Input
        Dim NewID As Integer
        Try
            ' The input dialog starts empty, and its Closing event is wired to FRM_INPUT_Closing
            ' before ShowDialog so that Groupe is filled when the dialog closes.
            REPONSE_GROUPE = New FRM_Input(ressource.GetString("Title_Group"), ressource.GetString("Title_Group"), "", 50, FRM_Input.TypeDeRetour.Text, CharacterCasing.Normal)
            AddHandler REPONSE_GROUPE.Closing, AddressOf FRM_INPUT_Closing
            REPONSE_GROUPE.ShowDialog()
            REPONSE_GROUPE.Dispose()

            ' In Visual Basic, comparing a String with Nothing treats Nothing as an empty string,
            ' so an empty entry skips the server call.
            If Not Groupe = Nothing Then
                DebutAttente()
                NewID = webGroup.save(Groupe, User.IDUser)

                ' webGroup.save returns -1 when the group name already exists. Any other value is
                ' taken as the new group's ID.
                If NewID = -1 Then
                    ' Groupe déjà existant en base

                    ' Message d'erreur
                    Dim FRM_Info As New FRM_InfoErreur(ressource.GetString("Title_Group"), ressource.GetString("Error_ExistingGroup"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, CType(0, Mode), False)
                    FRM_Info.ShowDialog()
                    FRM_Info.Dispose()
                Else
                    ' The new group is appended at the root with its Tag set to the returned ID,
                    ' so later rights calls and drops can use it.
                    Dim NewNode As New TreeNode(Groupe)
                    NewNode.Tag = NewID
                    TREE_USERS.Nodes.Add(NewNode)
                End If

                ' The first group created after an empty list re-enables New User, which InitArbre
                ' disables when there are no groups.
                If CTXMNU_NEW_USER.Visible Then CTXMNU_NEW_USER.Enabled = True
                FinAttente()

            End If
        Catch exSOAP As System.Web.Services.Protocols.SoapException
            Dim FRM_ErreurAjoutGroupe As New FRM_Erreur(ressource.GetString("Error_SavingGroup"), exSOAP.Message & vbCr & exSOAP.StackTrace, ressource.GetString("Title_Group"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_ErreurAjoutGroupe.ShowDialog()
            FRM_ErreurAjoutGroupe.Dispose()
            FinAttente()

        End Try
    End Sub

    Private Sub CTXMNU_MODIFY_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_MODIFY.Click

        Dim REPONSE_GROUPE As FRM_Input
        Dim AncienGroupe As String
        Dim FenetreUser As FRM_User

        If TREE_USERS.SelectedNode.Parent Is Nothing Then 'Si c'est un groupe qui est sélectionner

            Try

                AncienGroupe = TREE_USERS.SelectedNode.Text
                ' For a group, an input dialog opens prefilled with the current name. For a user
                ' node, the else branch opens FRM_User in modification mode instead.
                REPONSE_GROUPE = New FRM_Input(ressource.GetString("Title_Group"), ressource.GetString("Title_Group"), TREE_USERS.SelectedNode.Text, 50, FRM_Input.TypeDeRetour.Text, CharacterCasing.Normal)

                REPONSE_GROUPE.ShowDialog()
                REPONSE_GROUPE.Dispose()
                Dim NewName As String = REPONSE_GROUPE.Valeur
                DebutAttente()

                'Si le groupe à été modifié, except le cas ou le groupe est vide
                'Ici on test si le nom rentrer dans la boite de dialogue est vide.
                If NewName <> "" AndAlso NewName <> AncienGroupe Then
                    ' The server is called only when the entered name is not empty and differs
                    ' from the old one. The node label changes only after that call succeeds.
                    webGroup.modify(CInt(TREE_USERS.SelectedNode.Tag), NewName, User.IDUser)
                    TREE_USERS.SelectedNode.Text = NewName

                End If
                FinAttente()
            Catch exSOAP As System.Web.Services.Protocols.SoapException
                Dim FRM_ErreurModifGroupe As New FRM_Erreur(ressource.GetString("Error_ModifyingGroup"), exSOAP.Message & vbCr & exSOAP.StackTrace, ressource.GetString("Title_Group"), FRM_Erreur.MessageErreurIcone.Error)
                FRM_ErreurModifGroupe.ShowDialog()
                FRM_ErreurModifGroupe.Dispose()
                FinAttente()
            End Try
        Else 'Si c'est un utilisateur qui est sélectionner

            Try
                ' The child is filled from webUser.getInfosByID and wired to FRM_USER_Closing,
                ' which calls webUser.modify when it is validated. A SOAP error while fetching the
                ' user shows an error, and no window is kept.
                FenetreUser = New FRM_User(SPM_Core.Module1.ModeOuverture.Modification, -1)
                FenetreUser.MdiParent = Me.MdiParent

                'Appelle du webservice pour obtenir les infos de l'utilisateur

                FenetreUser.GetSetUtilisateur = webUser.getInfosByID(CInt(TREE_USERS.SelectedNode.Tag))
                AddHandler FenetreUser.Closing, AddressOf FRM_USER_Closing
                If FenetreUser.open Then
                    FenetresEnfants.Add(FenetreUser)
                End If

            Catch exSOAP As System.Web.Services.Protocols.SoapException
                Dim FRM_ErreurModifUser As New FRM_Erreur(ressource.GetString("Error_GettingUserInfo"), exSOAP.Message & vbCr & exSOAP.StackTrace, ressource.GetString("Title_User"), FRM_Erreur.MessageErreurIcone.Error)
                FRM_ErreurModifUser.ShowDialog()
                FRM_ErreurModifUser.Dispose()
                Exit Sub
            End Try

        End If
    End Sub

    Private Sub CTXMNU_DEL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_DEL.Click

        Dim retour As Integer

        If TREE_USERS.SelectedNode.Parent Is Nothing Then 'Si c'est un groupe qui est sélectionner

            ' The confirmation defaults to No (Button2), so pressing Enter does not delete.
            If MessageBox.Show(ressource.GetString("Question_DeleteGroup") & " " & TREE_USERS.SelectedNode.Text & " ?", ressource.GetString("Title_Group"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                Try
                    DebutAttente()
                    retour = webGroup.delete(CInt(TREE_USERS.SelectedNode.Tag), TREE_USERS.SelectedNode.Text)
                    ' A negative return from webGroup.delete means the group is still referenced.
                    ' That value is passed on to FRM_InfoErreur and the node is kept. Otherwise
                    ' the node is removed.
                    If retour < 0 Then
                        Dim FRM_Info As New FRM_InfoErreur(ressource.GetString("Title_Group"), ressource.GetString("Error_GroupUsedBy"), retour, FRM_InfoErreur.MessageErreurIcone.Error, CType(0, Mode), True)
                        FRM_Info.ShowDialog()
                        FRM_Info.Dispose()
                    Else
                        TREE_USERS.SelectedNode.Remove()
                    End If

                    'On remet l'interface a "zéro"
                    If TREE_USERS.GetNodeCount(False) = 0 Then
                        ' GetNodeCount(False) counts only root nodes. When the last group is gone,
                        ' the grid is hidden and only New Group stays enabled.
                        FPS_RIGHTS.Visible = False
                        If CTXMNU_NEW_USER.Visible Then CTXMNU_NEW_USER.Enabled = False
                        If CTXMNU_NEW_GROUP.Visible Then CTXMNU_NEW_GROUP.Enabled = True
                        If CTXMNU_VIEW.Visible Then CTXMNU_VIEW.Enabled = False
                        If CTXMNU_MODIFY.Visible Then CTXMNU_MODIFY.Enabled = False
                        If CTXMNU_DEL.Visible Then CTXMNU_DEL.Enabled = False
                    End If
                Catch exSOAP As System.Web.Services.Protocols.SoapException
                    Dim FRM_ErreurDelGroupe As New FRM_Erreur(ressource.GetString("Error_DeletingGroup"), exSOAP.Message & vbCr & exSOAP.StackTrace, ressource.GetString("Title_Group"), FRM_Erreur.MessageErreurIcone.Error)
                    FRM_ErreurDelGroupe.ShowDialog()
                    FRM_ErreurDelGroupe.Dispose()
                End Try
                FinAttente()
            End If
        Else 'Si c'est un utilisateur qui est sélectionner

            If MessageBox.Show(ressource.GetString("Question_DeleteUser") & " " & TREE_USERS.SelectedNode.Text & " ?", ressource.GetString("Title_User"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                DebutAttente()

                Try
                    retour = webUser.delete(CInt(TREE_USERS.SelectedNode.Tag), TREE_USERS.SelectedNode.Text)
                    ' As with groups, a negative return means the user could not be deleted
                    ' because it is still referenced. The value goes to FRM_InfoErreur and the
                    ' node stays.
                    If retour < 0 Then

                        Dim FRM_Info As New FRM_InfoErreur(ressource.GetString("Title_User"), ressource.GetString("Error_UserUsedBy"), retour, FRM_InfoErreur.MessageErreurIcone.Error, CType(0, Mode), True)

                        FRM_Info.ShowDialog()
                        FRM_Info.Dispose()

                    Else
                        TREE_USERS.SelectedNode.Remove()
                    End If

                Catch exSOAP As System.Web.Services.Protocols.SoapException
                    Dim FRM_ErreurDelUser As New FRM_Erreur(ressource.GetString("Error_DeletingUser"), exSOAP.Message & vbCr & exSOAP.StackTrace, ressource.GetString("Title_User"), FRM_Erreur.MessageErreurIcone.Error)
                    FRM_ErreurDelUser.ShowDialog()
                    FRM_ErreurDelUser.Dispose()
                End Try
                FinAttente()
            End If
        End If
    End Sub

    ' ***************************************************** 
    '               Initialisations des menus et de l'interface
    ' *****************************************************

    Private Sub MiseEnFormeSpread()

        ' Colonnes(6) gives indexes 0 to 6, one per FPS_COL_RIGHTS constant. Each Champs is set to
        ' the upper-case column name of the rights tables. The ID and category columns are hidden
        ' but still carried in the grid.
        Dim Colonnes(6) As SpreadColumn

        'Vide IDDroit colonne
        Colonnes(FPS_COL_RIGHTS_IDDROIT).HeaderText = "IDDROIT"
        Colonnes(FPS_COL_RIGHTS_IDDROIT).Width = 75
        Colonnes(FPS_COL_RIGHTS_IDDROIT).Visible = False
        Colonnes(FPS_COL_RIGHTS_IDDROIT).CellType = New FarPoint.Win.Spread.CellType.NumberCellType() ' Numérique
        Colonnes(FPS_COL_RIGHTS_IDDROIT).Champs = "IDDROIT"

        ' Libellé droit colonne
        Colonnes(FPS_COL_RIGHTS_LIBELLE).HeaderText = ressource.GetString("Header_Right")
        Colonnes(FPS_COL_RIGHTS_LIBELLE).Width = 235
        Colonnes(FPS_COL_RIGHTS_LIBELLE).Visible = True
        Colonnes(FPS_COL_RIGHTS_LIBELLE).CellType = New FarPoint.Win.Spread.CellType.TextCellType() ' Textuel
        Colonnes(FPS_COL_RIGHTS_LIBELLE).Champs = "LIBELLE"

        'Colonne Consultation
        Colonnes(FPS_COL_RIGHTS_VIEW).HeaderText = ressource.GetString("Header_View")
        Colonnes(FPS_COL_RIGHTS_VIEW).Width = 60
        Colonnes(FPS_COL_RIGHTS_VIEW).Visible = True
        Colonnes(FPS_COL_RIGHTS_VIEW).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType() 'Case à cocher
        Colonnes(FPS_COL_RIGHTS_VIEW).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Colonnes(FPS_COL_RIGHTS_VIEW).Champs = "CONSULTER"

        'Colonne Création
        Colonnes(FPS_COL_RIGHTS_CREATE).HeaderText = ressource.GetString("Header_Create")
        Colonnes(FPS_COL_RIGHTS_CREATE).Width = 60
        Colonnes(FPS_COL_RIGHTS_CREATE).Visible = True
        Colonnes(FPS_COL_RIGHTS_CREATE).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType() 'Case à cocher
        Colonnes(FPS_COL_RIGHTS_CREATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Colonnes(FPS_COL_RIGHTS_CREATE).Champs = "CREER"

        'Colonne Modification
        Colonnes(FPS_COL_RIGHTS_MODIFY).HeaderText = ressource.GetString("Header_Modify")
        Colonnes(FPS_COL_RIGHTS_MODIFY).Width = 60
        Colonnes(FPS_COL_RIGHTS_MODIFY).Visible = True
        Colonnes(FPS_COL_RIGHTS_MODIFY).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType() 'Case à cocher
        Colonnes(FPS_COL_RIGHTS_MODIFY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Colonnes(FPS_COL_RIGHTS_MODIFY).Champs = "MODIFIER"

        'Colonne Suppression
        Colonnes(FPS_COL_RIGHTS_DELETE).HeaderText = ressource.GetString("Header_Delete")
        Colonnes(FPS_COL_RIGHTS_DELETE).Width = 60
        Colonnes(FPS_COL_RIGHTS_DELETE).Visible = True
        Colonnes(FPS_COL_RIGHTS_DELETE).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType() 'Case à cocher
        Colonnes(FPS_COL_RIGHTS_DELETE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Colonnes(FPS_COL_RIGHTS_DELETE).Champs = "SUPPRIMER"

        'Colonne IDCategorie
        Colonnes(FPS_COL_RIGHTS_IDCATEGORIE).HeaderText = "IDCATEGORIE"
        Colonnes(FPS_COL_RIGHTS_IDCATEGORIE).Width = 75
        Colonnes(FPS_COL_RIGHTS_IDCATEGORIE).Visible = False
        Colonnes(FPS_COL_RIGHTS_IDCATEGORIE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType() ' Numérique
        Colonnes(FPS_COL_RIGHTS_IDCATEGORIE).Champs = "IDCATEGORIE"

        ' The sheet starts ReadOnly, and the loop below switches it to Normal only when the
        ' current user holds MODIFIER on the Category_Right row.
        InitSpread(FPS_RIGHTS, Colonnes, 0, FarPoint.Win.Spread.OperationMode.ReadOnly, 18, True) 'MonoFeuille


        ' Style de la feuille de style

        Dim style_feuille As New FarPoint.Win.Spread.SheetSkin("Altetra", Constantes.K_COLOR_SPREAD_BACKCOLOR, Constantes.K_COLOR_SPREAD_CELLBACKCOLOR, Constantes.K_COLOR_SPREAD_CELLFORECOLOR, Constantes.K_COLOR_SPREAD_GRIDLINECOLOR, FarPoint.Win.Spread.GridLines.Both, Constantes.K_COLOR_SPREAD_HEADERBACKCOLOR, Constantes.K_COLOR_SPREAD_HEADERFORECOLOR, Constantes.K_COLOR_SPREAD_SELECTIONBACKCOLOR, Constantes.K_COLOR_SPREAD_SELECTIONFORECOLOR, Constantes.K_COLOR_SPREAD_MAINROWBACKCOLOR, Constantes.K_COLOR_SPREAD_MAINROWBACKCOLOR, False, False, True, True, True)
        ' The main rows use K_COLOR_SPREAD_MAINROWBACKCOLOR for both alternating row colours,
        ' while the child views in AfficheInfosDroits use the even and odd colours.
        FPS_RIGHTS_Sheet1.ActiveSkin = style_feuille

        'Test Modification pour voir si l'utilisateur a les droits modifier

        Dim Index As Integer

        For Index = 0 To SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1

            If SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(Index)("LIBELLE") = "Category_Right" Then
                If SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(Index)("MODIFIER") Then
                    FPS_RIGHTS_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
                End If
            End If
        Next


        ' The label column is locked, so only the checkbox columns can be edited once the sheet is
        ' in Normal mode.
        FPS_RIGHTS_Sheet1.Columns(FPS_COL_RIGHTS_LIBELLE).Locked = True
    End Sub

    ''' <summary>
    ''' Builds the tree from a flat list with one row per group and user pair. A new group node
    ''' starts each time LIBELLE differs from the previous row, so the rows must arrive ordered by
    ''' group. Example: rows (A,1,user1), (A,1,user2), (B,2,DBNull) give group A with two users and
    ''' an empty group B.
    ''' </summary>
    Private Sub InitArbre()
        Dim nodes() As TreeNode
        Dim Groupes As New DataSet
        Dim LastGroupe As String
        Dim row As DataRow
        Dim NodeGroupe As TreeNode, NodeUser As TreeNode
        Try
            'Ajout du webservice
            Groupes = webUser.getListe()

            LastGroupe = Nothing

            'Parcour les Groupes
            For Each row In Groupes.Tables(0).Rows
                ' Only adjacent rows are compared. A group name that came back later in the list
                ' would produce a second node for the same group.
                If row("LIBELLE") <> LastGroupe Then

                    If nodes Is Nothing Then
                        ' The array grows by one element per group. Users are then attached to its
                        ' last element, which is the group currently being read.
                        ReDim nodes(0)
                    Else
                        ReDim Preserve nodes(nodes.GetUpperBound(0) + 1)
                    End If
                    NodeGroupe = New TreeNode(CType(row("LIBELLE"), String))
                    NodeGroupe.Tag = row("IDGROUPE")
                    nodes(nodes.GetUpperBound(0)) = NodeGroupe
                    LastGroupe = CType(row("LIBELLE"), String)
                End If

                'Parcourir les utilisateurs
                If Not TypeOf (row("NOM")) Is DBNull Then
                    ' The label is NOM and PRENOM joined by a space. FRM_USER_Closing compares it
                    ' with GetNomPrenom to detect renames.
                    NodeUser = New TreeNode(CType(row("NOM") & " " & row("PRENOM"), String))
                    NodeUser.Tag = row("IDUTILISATEUR")
                    nodes(nodes.GetUpperBound(0)).Nodes.Add(NodeUser)
                End If
            Next


            If Not nodes Is Nothing Then
                Me.TREE_USERS.Nodes.AddRange(nodes)
            Else
                ' With no group, New User is disabled, because a user must be placed under a
                ' group.
                CTXMNU_NEW_USER.Enabled = False 'Empêche la création de nouveaux utilisateur
            End If

            Groupes = Nothing


        Catch exSOAP As System.Web.Services.Protocols.SoapException
            ' Gestion de l'erreur 
            Dim FRM_ErreurAfficheUsers As New FRM_Erreur(ressource.GetString("Error_GettingUsersList"), exSOAP.Message & vbCr & exSOAP.StackTrace, ressource.GetString("Title_UsersList"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_ErreurAfficheUsers.ShowDialog()
            FRM_ErreurAfficheUsers.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Fetches the DROITS and CATEGORIES tables for the selected group and translates their LIBELLE
    ''' resource keys. It then binds the DataSet, sorts the main rows by label, and formats each
    ''' child view. Chargement is held True for the whole fill, and the Finally block lowers it
    ''' again even when the fetch fails.
    ''' </summary>
    Private Sub AfficheInfosDroits()

        Dim Droits As DataSet

        Dim i As Integer
        'On rajoute cette condition pour savoir pq le probleme de spread est apparu 
        If Not Chargement Then

            ' DebutAttente is skipped when the caller has already raised Chargement, as
            ' TREE_USERS_AfterSelect does.
            DebutAttente()
        End If
        Chargement = True
        Try
            'Ici Appel du webservice getRights avec l'ID du groupe en paramètre 
            Droits = webGroup.getRights(CInt(TREE_USERS.SelectedNode.Tag))

            'Renomme les labels
            'Lignes
            For i = 0 To Droits.Tables("DROITS").Rows.Count - 1
                ' LIBELLE arrives as a resource key and is replaced by its localised text before
                ' binding. Assigning the value marks the DataRow as Modified under ADO.NET rules,
                ' so these rows also appear in a later GetChanges.
                Droits.Tables("DROITS").Rows(i).Item("LIBELLE") = ressource.GetString(CType(Droits.Tables("DROITS").Rows(i).Item("LIBELLE"), String))
            Next

            'Colonnes
            For i = 0 To Droits.Tables("CATEGORIES").Rows.Count - 1
                Droits.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = ressource.GetString(CType(Droits.Tables("CATEGORIES").Rows(i).Item("LIBELLE"), String))
            Next

            ' Affiche le contenu de la dataset dans la feuille de style
            FPS_RIGHTS_Sheet1.DataSource = Droits
            ' Rows are sorted by column 1 (the label), ascending. After this, view row order
            ' differs from model order, which is why FPS_RIGHTS_ButtonClicked maps indexes with
            ' GetViewRowFromModelRow.
            FPS_RIGHTS_Sheet1.SortRows(1, True, False) ' On tri les lignes dans l'ordre alphabétique


            For i = 0 To FPS_RIGHTS_Sheet1.RowCount - 1

                ' Child view 0 of each main row holds that category's sub-rights. A row with an
                ' empty child view is made non-expandable, and the others get their own column
                ' layout.
                Dim CurrentView As FarPoint.Win.Spread.SheetView = FPS_RIGHTS_Sheet1.GetChildView(i, 0)

                If CurrentView.RowCount = 0 Then

                    FPS_RIGHTS_Sheet1.SetRowExpandable(i, False)

                Else

                    'Set les tailles avant le remplissage ... 
                    Dim colFPSRIGHTS(6) As SpreadColumn

                    colFPSRIGHTS(FPS_COL_RIGHTS_IDDROIT).HeaderText = "IDDROIT"
                    colFPSRIGHTS(FPS_COL_RIGHTS_IDDROIT).Width = 75
                    colFPSRIGHTS(FPS_COL_RIGHTS_IDDROIT).Visible = False
                    colFPSRIGHTS(FPS_COL_RIGHTS_IDDROIT).CellType = New FarPoint.Win.Spread.CellType.NumberCellType() ' Numérique
                    colFPSRIGHTS(FPS_COL_RIGHTS_IDDROIT).Champs = "IDDROIT"

                    ' Libellé droit colonne
                    colFPSRIGHTS(FPS_COL_RIGHTS_LIBELLE).HeaderText = ressource.GetString("Header_Right")
                    ' The child label column starts narrower than the main one (200 against 235).
                    ' TREE_USERS_ColumnWidthChanged recomputes it from the row header width
                    ' whenever a column is resized.
                    colFPSRIGHTS(FPS_COL_RIGHTS_LIBELLE).Width = 200
                    colFPSRIGHTS(FPS_COL_RIGHTS_LIBELLE).Visible = True
                    colFPSRIGHTS(FPS_COL_RIGHTS_LIBELLE).CellType = New FarPoint.Win.Spread.CellType.TextCellType() ' Textuel
                    colFPSRIGHTS(FPS_COL_RIGHTS_LIBELLE).Champs = "LIBELLE"

                    'Colonne Consultation
                    colFPSRIGHTS(FPS_COL_RIGHTS_VIEW).HeaderText = ressource.GetString("Header_View")
                    colFPSRIGHTS(FPS_COL_RIGHTS_VIEW).Width = 60
                    colFPSRIGHTS(FPS_COL_RIGHTS_VIEW).Visible = True
                    colFPSRIGHTS(FPS_COL_RIGHTS_VIEW).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType() 'Case à cocher
                    colFPSRIGHTS(FPS_COL_RIGHTS_VIEW).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    colFPSRIGHTS(FPS_COL_RIGHTS_VIEW).Champs = "CONSULTER"

                    'Colonne Création
                    colFPSRIGHTS(FPS_COL_RIGHTS_CREATE).HeaderText = ressource.GetString("Header_Create")
                    colFPSRIGHTS(FPS_COL_RIGHTS_CREATE).Width = 60
                    colFPSRIGHTS(FPS_COL_RIGHTS_CREATE).Visible = True
                    colFPSRIGHTS(FPS_COL_RIGHTS_CREATE).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType() 'Case à cocher
                    colFPSRIGHTS(FPS_COL_RIGHTS_CREATE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    colFPSRIGHTS(FPS_COL_RIGHTS_CREATE).Champs = "CREER"

                    'Colonne Modification
                    colFPSRIGHTS(FPS_COL_RIGHTS_MODIFY).HeaderText = ressource.GetString("Header_Modify")
                    colFPSRIGHTS(FPS_COL_RIGHTS_MODIFY).Width = 60
                    colFPSRIGHTS(FPS_COL_RIGHTS_MODIFY).Visible = True
                    colFPSRIGHTS(FPS_COL_RIGHTS_MODIFY).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType() 'Case à cocher
                    colFPSRIGHTS(FPS_COL_RIGHTS_MODIFY).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    colFPSRIGHTS(FPS_COL_RIGHTS_MODIFY).Champs = "MODIFIER"

                    'Colonne Suppression
                    colFPSRIGHTS(FPS_COL_RIGHTS_DELETE).HeaderText = ressource.GetString("Header_Delete")
                    colFPSRIGHTS(FPS_COL_RIGHTS_DELETE).Width = 60
                    colFPSRIGHTS(FPS_COL_RIGHTS_DELETE).Visible = True
                    colFPSRIGHTS(FPS_COL_RIGHTS_DELETE).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType() 'Case à cocher
                    colFPSRIGHTS(FPS_COL_RIGHTS_DELETE).HAlign = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    colFPSRIGHTS(FPS_COL_RIGHTS_DELETE).Champs = "SUPPRIMER"

                    'Colonne IDCategorie
                    colFPSRIGHTS(FPS_COL_RIGHTS_IDCATEGORIE).HeaderText = "IDCATEGORIE"
                    colFPSRIGHTS(FPS_COL_RIGHTS_IDCATEGORIE).Width = 75
                    colFPSRIGHTS(FPS_COL_RIGHTS_IDCATEGORIE).Visible = False
                    colFPSRIGHTS(FPS_COL_RIGHTS_IDCATEGORIE).CellType = New FarPoint.Win.Spread.CellType.NumberCellType() ' Numérique
                    colFPSRIGHTS(FPS_COL_RIGHTS_IDCATEGORIE).Champs = "IDCATEGORIE"
                    ' Each child view gets the same columns as the main sheet. It starts ReadOnly
                    ' and is switched to Normal below under the same MODIFIER check as the main
                    ' sheet.
                    InitSpread(CurrentView, colFPSRIGHTS, -1, FarPoint.Win.Spread.OperationMode.ReadOnly, 18)


                    ' Style de la feuille de style

                    Dim style_feuille As New FarPoint.Win.Spread.SheetSkin("Altetra", Constantes.K_COLOR_SPREAD_BACKCOLOR, Constantes.K_COLOR_SPREAD_CELLBACKCOLOR, Constantes.K_COLOR_SPREAD_CELLFORECOLOR, Constantes.K_COLOR_SPREAD_GRIDLINECOLOR, FarPoint.Win.Spread.GridLines.Both, Constantes.K_COLOR_SPREAD_HEADERBACKCOLOR, Constantes.K_COLOR_SPREAD_HEADERFORECOLOR, Constantes.K_COLOR_SPREAD_SELECTIONBACKCOLOR, Constantes.K_COLOR_SPREAD_SELECTIONFORECOLOR, Constantes.K_COLOR_SPREAD_EVENROWBACKCOLOR, Constantes.K_COLOR_SPREAD_ODDROWBACKCOLOR, False, False, True, True, True)
                    CurrentView.ActiveSkin = style_feuille

                    ' Test Modification pour voir si l'utilisateur a les droits modifier
                    Dim Index As Integer
                    For Index = 0 To SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1

                        If SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(Index)("LIBELLE") = "Category_Right" Then
                            If SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(Index)("MODIFIER") Then
                                CurrentView.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
                            End If
                        End If
                    Next
                    ' The child's column header is hidden, so the main sheet's header names the
                    ' columns for every level.
                    CurrentView.ColumnHeaderVisible = False

                    ' Sub-rights are sorted by label, and their label column is locked like the
                    ' main one.
                    CurrentView.SortRows(1, True, False) ' On tri les lignes dans l'ordre alphabétique par rapport a la colonne 1
                    CurrentView.Columns(1).Locked = True
                End If
            Next


        Catch exSOAP As System.Web.Services.Protocols.SoapException
            ' Gestion de l'erreur
            Dim FRM_ErreurDroitsMaJ As New FRM_Erreur(ressource.GetString("Error_GettingRightsList"), exSOAP.Message & vbCr & exSOAP.StackTrace, ressource.GetString("Title_RightsList"), FRM_Erreur.MessageErreurIcone.Error)
            FRM_ErreurDroitsMaJ.ShowDialog()
            FRM_ErreurDroitsMaJ.Dispose()

        Finally
            ' Runs even when getRights throws, so a failed load cannot leave ButtonClicked
            ' disabled.
            Chargement = False


        End Try
        FinAttente()


    End Sub


    'Gestion du menu et au tour de la barre de menu
    Private Sub InitMenu()
        Dim index As Integer

        ' Menu visibility follows the current user's rights on the Category_Right row: Delete,
        ' Modify and View each follow their own flag, and both New Group and New User follow
        ' CREER. Without MODIFIER, the grid's context menu of bulk actions is removed. The loop
        ' stops at the first matching row, and if none matches, the items keep their designer
        ' state.
        For index = 0 To SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
            If SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(index)("LIBELLE") = "Category_Right" Then



                CTXMNU_DEL.Visible = CType(SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(index)("SUPPRIMER"), Boolean)
                CTXMNU_MODIFY.Visible = CType(SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(index)("MODIFIER"), Boolean)
                CTXMNU_NEW_GROUP.Visible = CType(SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(index)("CREER"), Boolean)
                CTXMNU_NEW_USER.Visible = CType(SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(index)("CREER"), Boolean)
                CTXMNU_VIEW.Visible = CType(SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(index)("CONSULTER"), Boolean)

                If Not SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(index)("MODIFIER") Then
                    FPS_RIGHTS.ContextMenu = Nothing
                End If
                Exit Sub
            End If
        Next

    End Sub

    Private Sub AfficheIcones()
        AjouteIcones(CTXMENU, MenuExtender1)
    End Sub

    ''' <summary>
    ''' Bulk handlers write literal columns 2 to 5 (View, Create, Modify, Delete) on every category
    ''' row and every sub-right row. Any change sets Changement, so the result is sent on the next
    ''' selection change or close. Here, View is set to 1 everywhere.
    ''' </summary>
    Private Sub CTXMNU_RIGHTS_VIEW_ALL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_RIGHTS_VIEW_ALL.Click
        Dim numligne As Integer

        For ligne As Integer = 0 To FPS_RIGHTS_Sheet1.RowCount - 1
            ' Met à jour la feuille de style
            FPS_RIGHTS_Sheet1.Cells(ligne, 2).Value = 1

            For numligne = 0 To FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).RowCount - 1
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 2).Value = 1
            Next

        Next


        ' Le tableau a subit une modif
        Changement = True
    End Sub
    ''' <summary>
    ''' Clearing View also clears Create, Modify and Delete on both levels, since a right without
    ''' View is not kept.
    ''' </summary>
    Private Sub CTXMNU_RIGHTS_VIEW_NONE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_RIGHTS_VIEW_NONE.Click
        Dim numligne As Integer
        For ligne As Integer = 0 To FPS_RIGHTS_Sheet1.RowCount - 1
            ' Met à jour la feuille de style
            FPS_RIGHTS_Sheet1.Cells(ligne, 2).Value = 0
            FPS_RIGHTS_Sheet1.Cells(ligne, 3).Value = 0
            FPS_RIGHTS_Sheet1.Cells(ligne, 4).Value = 0
            FPS_RIGHTS_Sheet1.Cells(ligne, 5).Value = 0

            For numligne = 0 To FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).RowCount - 1
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 2).Value = 0
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 3).Value = 0
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 4).Value = 0
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 5).Value = 0
            Next

        Next

        ' Le tableau a subit une modif
        Changement = True
    End Sub

    ''' <summary>
    ''' Category rows get View, Create and Modify. Sub-right rows get only View and Create.
    ''' </summary>
    Private Sub CTXMNU_RIGHTS_CREATE_ALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_RIGHTS_CREATE_ALL.Click
        Dim numligne As Integer
        For ligne As Integer = 0 To FPS_RIGHTS_Sheet1.RowCount - 1
            ' Met à jour la feuille de style
            FPS_RIGHTS_Sheet1.Cells(ligne, 2).Value = 1
            FPS_RIGHTS_Sheet1.Cells(ligne, 3).Value = 1
            FPS_RIGHTS_Sheet1.Cells(ligne, 4).Value = 1

            For numligne = 0 To FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).RowCount - 1
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 2).Value = 1
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 3).Value = 1
            Next

        Next

        ' Le tableau a subit une modif
        Changement = True

    End Sub

    ''' <summary>
    ''' Clears Create on every category and sub-right and leaves the other rights as they are.
    ''' </summary>
    Private Sub CTXMNU_RIGHTS_CREATE_NONE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_RIGHTS_CREATE_NONE.Click
        Dim numligne As Integer
        For ligne As Integer = 0 To FPS_RIGHTS_Sheet1.RowCount - 1
            ' Met à jour la feuille de style
            FPS_RIGHTS_Sheet1.Cells(ligne, 3).Value = 0

            For numligne = 0 To FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).RowCount - 1
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 3).Value = 0
            Next

        Next

        ' Le tableau a subit une modif
        Changement = True
    End Sub

    ''' <summary>
    ''' Category and sub-right rows get View and Modify.
    ''' </summary>
    Private Sub CTXMNU_RIGHTS_MODIFY_ALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_RIGHTS_MODIFY_ALL.Click
        Dim numligne As Integer
        For ligne As Integer = 0 To FPS_RIGHTS_Sheet1.RowCount - 1
            ' Met à jour la feuille de style
            FPS_RIGHTS_Sheet1.Cells(ligne, 2).Value = 1
            FPS_RIGHTS_Sheet1.Cells(ligne, 4).Value = 1

            For numligne = 0 To FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).RowCount - 1
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 2).Value = 1
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 4).Value = 1
            Next

        Next

        ' Le tableau a subit une modif
        Changement = True
    End Sub

    ''' <summary>
    ''' Clears Create, Modify and Delete on both levels. This is the same result as unchecking
    ''' Modify on a category in FPS_RIGHTS_ButtonClicked.
    ''' </summary>
    Private Sub CTXMNU_RIGHTS_MODIFY_NONE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_RIGHTS_MODIFY_NONE.Click
        Dim numligne As Integer
        For ligne As Integer = 0 To FPS_RIGHTS_Sheet1.RowCount - 1
            ' Met à jour la feuille de style
            FPS_RIGHTS_Sheet1.Cells(ligne, 3).Value = 0
            FPS_RIGHTS_Sheet1.Cells(ligne, 4).Value = 0
            FPS_RIGHTS_Sheet1.Cells(ligne, 5).Value = 0

            For numligne = 0 To FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).RowCount - 1
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 3).Value = 0
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 4).Value = 0
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 5).Value = 0
            Next

        Next

        ' Le tableau a subit une modif
        Changement = True
    End Sub

    ''' <summary>
    ''' Category rows get View, Modify and Delete. Sub-right rows get only View and Delete.
    ''' </summary>
    Private Sub CTXMNU_RIGHTS_DELETE_ALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_RIGHTS_DELETE_ALL.Click
        Dim numligne As Integer
        For ligne As Integer = 0 To FPS_RIGHTS_Sheet1.RowCount - 1
            ' Met à jour la feuille de style
            FPS_RIGHTS_Sheet1.Cells(ligne, 2).Value = 1
            FPS_RIGHTS_Sheet1.Cells(ligne, 5).Value = 1
            FPS_RIGHTS_Sheet1.Cells(ligne, 4).Value = 1

            For numligne = 0 To FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).RowCount - 1
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 2).Value = 1
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 5).Value = 1
            Next

        Next

        ' Le tableau a subit une modif
        Changement = True
    End Sub

    ''' <summary>
    ''' Clears Delete on every category and sub-right and leaves the other rights as they are.
    ''' </summary>
    Private Sub CTXMNU_RIGHTS_DELETE_NONE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_RIGHTS_DELETE_NONE.Click
        Dim numligne As Integer

        For ligne As Integer = 0 To FPS_RIGHTS_Sheet1.RowCount - 1
            ' Met à jour la feuille de style
            FPS_RIGHTS_Sheet1.Cells(ligne, 5).Value = 0

            For numligne = 0 To FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).RowCount - 1
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 5).Value = 0
            Next

        Next

        ' Le tableau a subit une modif
        Changement = True
    End Sub

    ''' <summary>
    ''' Sets all four rights on every category and sub-right.
    ''' </summary>
    Private Sub CTXMNU_ALLRIGHTS_ALL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_ALLRIGHTS_ALL.Click
        Dim ligne As Integer
        Dim numligne As Integer

        For ligne = 0 To FPS_RIGHTS_Sheet1.RowCount - 1
            ' Met à jour la feuille de style
            FPS_RIGHTS_Sheet1.Cells(ligne, 2).Value = 1
            FPS_RIGHTS_Sheet1.Cells(ligne, 3).Value = 1
            FPS_RIGHTS_Sheet1.Cells(ligne, 4).Value = 1
            FPS_RIGHTS_Sheet1.Cells(ligne, 5).Value = 1

            For numligne = 0 To FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).RowCount - 1
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 2).Value = 1
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 3).Value = 1
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 4).Value = 1
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 5).Value = 1
            Next

        Next

        ' Le tableau a subit une modif
        Changement = True
    End Sub

    ''' <summary>
    ''' Clears all four rights on both levels, with the same result as
    ''' CTXMNU_RIGHTS_VIEW_NONE_Click.
    ''' </summary>
    Private Sub CTXMNU_ALLRIGHTS_NONE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CTXMNU_ALLRIGHTS_NONE.Click
        Dim numligne As Integer

        For ligne As Integer = 0 To FPS_RIGHTS_Sheet1.RowCount - 1
            ' Met à jour la feuille de style
            FPS_RIGHTS_Sheet1.Cells(ligne, 2).Value = 0
            FPS_RIGHTS_Sheet1.Cells(ligne, 3).Value = 0
            FPS_RIGHTS_Sheet1.Cells(ligne, 4).Value = 0
            FPS_RIGHTS_Sheet1.Cells(ligne, 5).Value = 0

            For numligne = 0 To FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).RowCount - 1
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 2).Value = 0
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 3).Value = 0
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 4).Value = 0
                FPS_RIGHTS_Sheet1.GetChildView(ligne, 0).Cells(numligne, 5).Value = 0
            Next

        Next

        ' Le tableau a subit une modif
        Changement = True
    End Sub
End Class
