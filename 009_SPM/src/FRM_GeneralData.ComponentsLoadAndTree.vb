' Holds the designer setup, opening logic and tree-driven loading for a window that pairs a
' category tree with a spreadsheet grid and an owner-drawn context menu. Opening keeps a single
' instance of the form among the MDI children; modal mode instead detaches from the MDI parent and
' carries Noeud and Libelle into ShowDialog. Selecting a tree node first flushes any pending grid
' edit in BeforeSelect, then AfterSelect rebuilds the grid, its menus and the message label.
' Closing shuts the child windows first and flushes the grid the same way.
Imports System.Windows.Forms
Imports VelveVik
Imports System.Xml.XPath
Imports System.Math

Partial Public Class FRM_GeneralData
    Inherits System.Windows.Forms.Form

    '***************************************
    ' Description des variables internes
    ' LBL_MESSAGE : Label contenant une image el du texte indiquant à l'utilisateur de sélectionner
    '               une sous-catégorier de l'arbre
    ' Noeud : noeud de l'Arbre sélectionné
    ' Libelle : Libellé du Noeud de l'Arbre sélectionné
    ' ChargementEnCours : vrai lorsque l'on est en cours de chargement de la base de données
    ' SpreadEnfant : UserControl affichant les données utilisateur
    ' FenetresEnfants : Toutes les fenetres enfants de la fiche SubCatégorie
    '****************************************

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_GeneralData))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Me.TREE_GENERAL_DATA = New System.Windows.Forms.TreeView()
        Me.SPT_SPLITTER = New System.Windows.Forms.Splitter()
        Me.CTXMENU = New System.Windows.Forms.ContextMenu()
        Me.CTXMNU_NEW = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_MODIFY = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_DEL = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_GENERATOR = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_VISIBLE = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_VISIBLE_CHECK = New System.Windows.Forms.MenuItem()
        Me.CTXMNU_VISIBLE_UNCHECK = New System.Windows.Forms.MenuItem()
        Me.MenuExtender1 = New VelveVik.MenuExtender()
        Me.LBL_MESSAGE = New System.Windows.Forms.Label()
        Me.FPS_GENERAL_DATA = New FarPoint.Win.Spread.FpSpread()
        Me.FPS_GENERAL_DATA_Sheet1 = New FarPoint.Win.Spread.SheetView()
        CType(Me.FPS_GENERAL_DATA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_GENERAL_DATA_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TREE_GENERAL_DATA
        '
        resources.ApplyResources(Me.TREE_GENERAL_DATA, "TREE_GENERAL_DATA")
        Me.TREE_GENERAL_DATA.FullRowSelect = True
        Me.TREE_GENERAL_DATA.HideSelection = False
        Me.TREE_GENERAL_DATA.ItemHeight = 16
        Me.TREE_GENERAL_DATA.Name = "TREE_GENERAL_DATA"
        Me.TREE_GENERAL_DATA.ShowLines = False
        Me.TREE_GENERAL_DATA.Sorted = True
        '
        'SPT_SPLITTER
        '
        resources.ApplyResources(Me.SPT_SPLITTER, "SPT_SPLITTER")
        Me.SPT_SPLITTER.Name = "SPT_SPLITTER"
        Me.SPT_SPLITTER.TabStop = False
        '
        'CTXMENU
        '
        Me.CTXMENU.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_NEW, Me.CTXMNU_MODIFY, Me.CTXMNU_DEL, Me.CTXMNU_GENERATOR, Me.CTXMNU_VISIBLE})
        '
        'CTXMNU_NEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_NEW, True)
        Me.CTXMNU_NEW.Index = 0
        Me.CTXMNU_NEW.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_NEW, "CTXMNU_NEW")
        Me.MenuExtender1.SetTag(Me.CTXMNU_NEW, "New")
        '
        'CTXMNU_MODIFY
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_MODIFY, True)
        resources.ApplyResources(Me.CTXMNU_MODIFY, "CTXMNU_MODIFY")
        Me.CTXMNU_MODIFY.Index = 1
        Me.CTXMNU_MODIFY.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_MODIFY, "Modify")
        '
        'CTXMNU_DEL
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_DEL, True)
        resources.ApplyResources(Me.CTXMNU_DEL, "CTXMNU_DEL")
        Me.CTXMNU_DEL.Index = 2
        Me.CTXMNU_DEL.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_DEL, "Delete")
        '
        'CTXMNU_GENERATOR
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_GENERATOR, True)
        Me.CTXMNU_GENERATOR.Index = 3
        Me.CTXMNU_GENERATOR.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_GENERATOR, "CTXMNU_GENERATOR")
        '
        'CTXMNU_VISIBLE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_VISIBLE, True)
        resources.ApplyResources(Me.CTXMNU_VISIBLE, "CTXMNU_VISIBLE")
        Me.CTXMNU_VISIBLE.Index = 4
        Me.CTXMNU_VISIBLE.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_VISIBLE_CHECK, Me.CTXMNU_VISIBLE_UNCHECK})
        Me.CTXMNU_VISIBLE.OwnerDraw = True
        '
        'CTXMNU_VISIBLE_CHECK
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_VISIBLE_CHECK, True)
        Me.CTXMNU_VISIBLE_CHECK.Index = 0
        Me.CTXMNU_VISIBLE_CHECK.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_VISIBLE_CHECK, Nothing)
        resources.ApplyResources(Me.CTXMNU_VISIBLE_CHECK, "CTXMNU_VISIBLE_CHECK")
        '
        'CTXMNU_VISIBLE_UNCHECK
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_VISIBLE_UNCHECK, True)
        Me.CTXMNU_VISIBLE_UNCHECK.Index = 1
        Me.CTXMNU_VISIBLE_UNCHECK.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_VISIBLE_UNCHECK, Nothing)
        resources.ApplyResources(Me.CTXMNU_VISIBLE_UNCHECK, "CTXMNU_VISIBLE_UNCHECK")
        '
        'MenuExtender1
        '
        Me.MenuExtender1.FocusColor2 = System.Drawing.Color.LightSteelBlue
        Me.MenuExtender1.FocusType = CType(1, VelveVik.MenuExtender.MenuDrawStyle)
        Me.MenuExtender1.MenuBarTextColor = System.Drawing.Color.Black
        Me.MenuExtender1.SideBarColor2 = System.Drawing.Color.Gainsboro
        '
        'LBL_MESSAGE
        '
        resources.ApplyResources(Me.LBL_MESSAGE, "LBL_MESSAGE")
        Me.LBL_MESSAGE.Name = "LBL_MESSAGE"
        '
        'FPS_GENERAL_DATA
        '
        Me.FPS_GENERAL_DATA.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_GENERAL_DATA.ContextMenu = Me.CTXMENU
        resources.ApplyResources(Me.FPS_GENERAL_DATA, "FPS_GENERAL_DATA")
        Me.FPS_GENERAL_DATA.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_GENERAL_DATA.Name = "FPS_GENERAL_DATA"
        Me.FPS_GENERAL_DATA.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_GENERAL_DATA.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_GENERAL_DATA_Sheet1})
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_GENERAL_DATA.TextTipAppearance = TipAppearance1
        Me.FPS_GENERAL_DATA.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'FPS_GENERAL_DATA_Sheet1
        '
        Me.FPS_GENERAL_DATA_Sheet1.Reset()
        Me.FPS_GENERAL_DATA_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_GENERAL_DATA_Sheet1.SheetName = "Sheet1"
        Me.FPS_GENERAL_DATA_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'FRM_GeneralData
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.FPS_GENERAL_DATA)
        Me.Controls.Add(Me.LBL_MESSAGE)
        Me.Controls.Add(Me.SPT_SPLITTER)
        Me.Controls.Add(Me.TREE_GENERAL_DATA)
        Me.Name = "FRM_GeneralData"
        CType(Me.FPS_GENERAL_DATA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_GENERAL_DATA_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private Sub FRM_GeneralData_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub


    ''' <summary>
    ''' MdiParent must already be set, since its MdiChildren is read. If another FRM_GeneralData is
    ''' open, modal mode closes that one and shows this one modally. Otherwise this instance is
    ''' disposed and the existing window is brought forward, restored if minimized.
    ''' </summary>
    Public Overloads Sub open(Optional ByVal Description As String = "", Optional ByVal TypeNoeud As String = "", Optional ByVal IsFormModal As Boolean = False)
        IsModal = IsFormModal
        Dim Fenetre_Temp As System.Windows.Forms.Form

        If (MdiParent.MdiChildren.Length > 0) Then
            For Each Fenetre_Temp In MdiParent.MdiChildren
                If (TypeOf (Fenetre_Temp) Is FRM_GeneralData) And (Not (Fenetre_Temp) Is Me) Then
                    If IsModal Then
                        Noeud = TypeNoeud
                        Libelle = Description
                        Fenetre_Temp.Close()
                        ' An MDI child is not a top-level form and cannot be shown with
                        ' ShowDialog, so it is detached first.
                        MdiParent = Nothing
                        ShowDialog()
                        Exit Sub
                    End If
                    ' The new instance is thrown away so that only the existing window stays open.
                    Dispose()
                    '=> si une fenêtre existe deja, on lui donne le focus
                    Fenetre_Temp.Activate()
                    If (Fenetre_Temp.WindowState = FormWindowState.Minimized) Then
                        Fenetre_Temp.WindowState = FormWindowState.Normal
                    End If
                    Exit Sub
                End If
            Next
        End If

        If IsModal Then
            Noeud = TypeNoeud
            Libelle = Description
            MdiParent = Nothing
            ShowDialog()
        Else
            Me.Show()
        End If
    End Sub

    Private Sub FRM_GeneralData_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        InitStyle(Me)
        AjouteExportFichierExcel(FPS_GENERAL_DATA, MenuExtender1)
        InitMenuExtender(MenuExtender1)

        AfficheIcones()

        LBL_MESSAGE.Text = ressource.GetString("Various_SelectSubCategory")

        ' The tree is built last, after the styles, menus, icons and prompt text are ready.
        InitArbre()

    End Sub

    Private Sub FRM_GeneralData_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim Fiche_enfants As Form

        ' Each child form is closed in turn. If any of them ends with Abort, closing this form is
        ' cancelled and the remaining children are left open.
        For Each Fiche_enfants In FenetresEnfants
            Fiche_enfants.Activate()
            Fiche_enfants.Close()
            If Fiche_enfants.DialogResult = DialogResult.Abort Then
                e.Cancel = True
                Exit Sub
            End If
        Next

        ' Replays a leave-cell event at the active cell so the last edit in the grid is committed
        ' before closing.
        If Not SpreadEnfant Is Nothing Then
            FPS_GENERAL_DATA_LeaveCell(sender, New FarPoint.Win.Spread.LeaveCellEventArgs(SpreadEnfant, SpreadEnfant.Sheets(0).ActiveRowIndex, SpreadEnfant.Sheets(0).ActiveColumnIndex, 0, 0))
        End If
    End Sub

    Private Sub TREE_GENERAL_DATA_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TREE_GENERAL_DATA.AfterSelect

        ' Cleared so that BeforeSelect and Closing do not replay a leave-cell event on the
        ' previous grid.
        SpreadEnfant = Nothing
        If CTXMNU_DEL.Visible = True Then CTXMNU_DEL.Enabled = False
        If CTXMNU_MODIFY.Visible = True Then CTXMNU_MODIFY.Enabled = False
        ' On a root node, modal mode tags it with Noeud, fills the grid and starts a new item at
        ' once. Non-modal mode shows the prompt to pick a sub-category instead.
        If (e.Node.Parent Is Nothing) Then
            If IsModal = True Then
                TREE_GENERAL_DATA.SelectedNode.Tag = Noeud
                MiseEnFormeSpread()
                RempliSpread()
                InitMenus()
                LBL_MESSAGE.Visible = False
                FPS_GENERAL_DATA.Visible = True

                AjouteItem()
            Else
                LBL_MESSAGE.Visible = True
                FPS_GENERAL_DATA.Visible = False
            End If
        Else
            ' Raised while the grid is formatted and filled, so other code can tell this is a load
            ' rather than user input.
            ChargementEnCours = True
            MiseEnFormeSpread()
            RempliSpread()
            InitMenus()
            LBL_MESSAGE.Visible = False
            FPS_GENERAL_DATA.Visible = True
            ChargementEnCours = False
        End If

    End Sub

    Private Sub TREE_GENERAL_DATA_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TREE_GENERAL_DATA.BeforeSelect

        ' Commits the pending cell edit before the selection, and therefore the grid contents,
        ' changes.
        If Not SpreadEnfant Is Nothing Then
            FPS_GENERAL_DATA_LeaveCell(sender, New FarPoint.Win.Spread.LeaveCellEventArgs(SpreadEnfant, SpreadEnfant.Sheets(0).ActiveRowIndex, SpreadEnfant.Sheets(0).ActiveColumnIndex, 0, 0))
        End If
    End Sub


    Private Sub CTXMNU_NEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CTXMNU_NEW.Click
        ' This is the same routine that modal root selection calls.
        AjouteItem()
    End Sub

End Class
