' Builds the RFQ document window and manages its life cycle. The master tab holds the site, the
' document number and a spreadsheet of part lines, and each further tab hosts a CTabRFQ control
' for one RFQ, where tab i matches RFQ(i - 1). Opening checks the other MDI children for the same
' RFQ and brings that window forward instead of showing this one. Loading sets the open mode from
' user rights and fills combos, the spreadsheet and general info, or prepares a duplicate. The
' shared flags ChargementEnCours and Changement control change tracking, and closing and printing
' ask to save when the document is dirty.
Imports VB = Microsoft.VisualBasic
Imports System.Resources
Imports SPM_Core.Module1
Imports SPM_Core.Module_DATA_V2
Imports System.Collections.Generic
Imports CrystalDecisions.CrystalReports.Engine
Imports TalvoVia
Imports FarPoint.Win
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports WindowsFormsIntegration
Imports SPM_WPF

Partial Public Class FRM_RFQ
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

#Region "Code généré par le Concepteur Windows Form"
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRM_RFQ))
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Me.TAB_RFQ = New System.Windows.Forms.TabControl
        Me.TAB_MASTER = New System.Windows.Forms.TabPage
        Me.CBX_SITE = New System.Windows.Forms.ComboBox
        Me.LBL_SITE = New System.Windows.Forms.Label
        Me.BTN_NUMBER = New System.Windows.Forms.Button
        Me.TBX_NUMBER = New System.Windows.Forms.TextBox
        Me.LBL_NUMBER = New System.Windows.Forms.Label
        Me.FPS_RFQ = New FarPoint.Win.Spread.FpSpread
        Me.CTXMNU_RFQ = New System.Windows.Forms.ContextMenu
        Me.CTXMNU_RFQ_VIEW = New System.Windows.Forms.MenuItem
        Me.CTXMNU_RFQ_VIEW_PN = New System.Windows.Forms.MenuItem
        Me.CTXMNU_RFQ_VIEW_PO = New System.Windows.Forms.MenuItem
        Me.CTXMNU_RFQ_ADD = New System.Windows.Forms.MenuItem
        Me.CTXMNU_RFQ_REMOVE = New System.Windows.Forms.MenuItem
        Me.CTXMNU_RFQ_ADDVENDOR = New System.Windows.Forms.MenuItem
        Me.CTXMNU_RFQ_INSERTKITDATA = New System.Windows.Forms.MenuItem
        Me.CTXMNU_RFQ_PNCOPY = New System.Windows.Forms.MenuItem
        Me.FPS_RFQ_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.MenuExtender1 = New VelveVik.MenuExtender
        Me.ErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TAB_RFQ.SuspendLayout()
        Me.TAB_MASTER.SuspendLayout()
        CType(Me.FPS_RFQ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FPS_RFQ_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TAB_RFQ
        '
        resources.ApplyResources(Me.TAB_RFQ, "TAB_RFQ")
        Me.TAB_RFQ.Controls.Add(Me.TAB_MASTER)
        Me.TAB_RFQ.Name = "TAB_RFQ"
        Me.TAB_RFQ.SelectedIndex = 0
        '
        'TAB_MASTER
        '
        Me.TAB_MASTER.Controls.Add(Me.CBX_SITE)
        Me.TAB_MASTER.Controls.Add(Me.LBL_SITE)
        Me.TAB_MASTER.Controls.Add(Me.BTN_NUMBER)
        Me.TAB_MASTER.Controls.Add(Me.TBX_NUMBER)
        Me.TAB_MASTER.Controls.Add(Me.LBL_NUMBER)
        Me.TAB_MASTER.Controls.Add(Me.FPS_RFQ)
        resources.ApplyResources(Me.TAB_MASTER, "TAB_MASTER")
        Me.TAB_MASTER.Name = "TAB_MASTER"
        '
        'CBX_SITE
        '
        resources.ApplyResources(Me.CBX_SITE, "CBX_SITE")
        Me.CBX_SITE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBX_SITE.Name = "CBX_SITE"
        '
        'LBL_SITE
        '
        resources.ApplyResources(Me.LBL_SITE, "LBL_SITE")
        Me.LBL_SITE.Name = "LBL_SITE"
        '
        'BTN_NUMBER
        '
        resources.ApplyResources(Me.BTN_NUMBER, "BTN_NUMBER")
        Me.BTN_NUMBER.Name = "BTN_NUMBER"
        '
        'TBX_NUMBER
        '
        Me.TBX_NUMBER.BackColor = System.Drawing.Color.AliceBlue
        resources.ApplyResources(Me.TBX_NUMBER, "TBX_NUMBER")
        Me.TBX_NUMBER.Name = "TBX_NUMBER"
        '
        'LBL_NUMBER
        '
        resources.ApplyResources(Me.LBL_NUMBER, "LBL_NUMBER")
        Me.LBL_NUMBER.Name = "LBL_NUMBER"
        '
        'FPS_RFQ
        '
        resources.ApplyResources(Me.FPS_RFQ, "FPS_RFQ")
        Me.FPS_RFQ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FPS_RFQ.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_RFQ.ContextMenu = Me.CTXMNU_RFQ
        Me.FPS_RFQ.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.FPS_RFQ.Name = "FPS_RFQ"
        Me.FPS_RFQ.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FPS_RFQ.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FPS_RFQ_Sheet1})
        Me.FPS_RFQ.TabStrip.ButtonPolicy = FarPoint.Win.Spread.TabStripButtonPolicy.Always
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.FPS_RFQ.TextTipAppearance = TipAppearance1
        Me.FPS_RFQ.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'CTXMNU_RFQ
        '
        Me.CTXMNU_RFQ.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_RFQ_VIEW, Me.CTXMNU_RFQ_ADD, Me.CTXMNU_RFQ_REMOVE, Me.CTXMNU_RFQ_ADDVENDOR, Me.CTXMNU_RFQ_INSERTKITDATA, Me.CTXMNU_RFQ_PNCOPY})
        '
        'CTXMNU_RFQ_VIEW
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RFQ_VIEW, True)
        resources.ApplyResources(Me.CTXMNU_RFQ_VIEW, "CTXMNU_RFQ_VIEW")
        Me.CTXMNU_RFQ_VIEW.Index = 0
        Me.CTXMNU_RFQ_VIEW.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CTXMNU_RFQ_VIEW_PN, Me.CTXMNU_RFQ_VIEW_PO})
        Me.CTXMNU_RFQ_VIEW.OwnerDraw = True
        '
        'CTXMNU_RFQ_VIEW_PN
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RFQ_VIEW_PN, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_RFQ_VIEW_PN, CType(resources.GetObject("CTXMNU_RFQ_VIEW_PN.Image"), System.Drawing.Image))
        Me.CTXMNU_RFQ_VIEW_PN.Index = 0
        Me.CTXMNU_RFQ_VIEW_PN.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_RFQ_VIEW_PN, "CTXMNU_RFQ_VIEW_PN")
        '
        'CTXMNU_RFQ_VIEW_PO
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RFQ_VIEW_PO, True)
        Me.CTXMNU_RFQ_VIEW_PO.Index = 1
        Me.CTXMNU_RFQ_VIEW_PO.OwnerDraw = True
        resources.ApplyResources(Me.CTXMNU_RFQ_VIEW_PO, "CTXMNU_RFQ_VIEW_PO")
        '
        'CTXMNU_RFQ_ADD
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RFQ_ADD, True)
        resources.ApplyResources(Me.CTXMNU_RFQ_ADD, "CTXMNU_RFQ_ADD")
        Me.CTXMNU_RFQ_ADD.Index = 1
        Me.CTXMNU_RFQ_ADD.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RFQ_ADD, "Add")
        '
        'CTXMNU_RFQ_REMOVE
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RFQ_REMOVE, True)
        resources.ApplyResources(Me.CTXMNU_RFQ_REMOVE, "CTXMNU_RFQ_REMOVE")
        Me.CTXMNU_RFQ_REMOVE.Index = 2
        Me.CTXMNU_RFQ_REMOVE.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RFQ_REMOVE, "Delete")
        '
        'CTXMNU_RFQ_ADDVENDOR
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RFQ_ADDVENDOR, True)
        resources.ApplyResources(Me.CTXMNU_RFQ_ADDVENDOR, "CTXMNU_RFQ_ADDVENDOR")
        Me.CTXMNU_RFQ_ADDVENDOR.Index = 3
        Me.CTXMNU_RFQ_ADDVENDOR.OwnerDraw = True
        '
        'CTXMNU_RFQ_INSERTKITDATA
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RFQ_INSERTKITDATA, True)
        resources.ApplyResources(Me.CTXMNU_RFQ_INSERTKITDATA, "CTXMNU_RFQ_INSERTKITDATA")
        Me.CTXMNU_RFQ_INSERTKITDATA.Index = 4
        Me.CTXMNU_RFQ_INSERTKITDATA.OwnerDraw = True
        '
        'CTXMNU_RFQ_PNCOPY
        '
        Me.MenuExtender1.SetDrawMenu(Me.CTXMNU_RFQ_PNCOPY, True)
        Me.MenuExtender1.SetImage(Me.CTXMNU_RFQ_PNCOPY, CType(resources.GetObject("CTXMNU_RFQ_PNCOPY.Image"), System.Drawing.Image))
        Me.CTXMNU_RFQ_PNCOPY.Index = 5
        Me.CTXMNU_RFQ_PNCOPY.OwnerDraw = True
        Me.MenuExtender1.SetTag(Me.CTXMNU_RFQ_PNCOPY, Nothing)
        resources.ApplyResources(Me.CTXMNU_RFQ_PNCOPY, "CTXMNU_RFQ_PNCOPY")
        '
        'FPS_RFQ_Sheet1
        '
        Me.FPS_RFQ_Sheet1.Reset()
        Me.FPS_RFQ_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FPS_RFQ_Sheet1.SheetName = "PN"
        Me.FPS_RFQ_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'ErrorProvider
        '
        Me.ErrorProvider.ContainerControl = Me
        resources.ApplyResources(Me.ErrorProvider, "ErrorProvider")
        '
        'FRM_RFQ
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TAB_RFQ)
        Me.Name = "FRM_RFQ"
        Me.TAB_RFQ.ResumeLayout(False)
        Me.TAB_MASTER.ResumeLayout(False)
        Me.TAB_MASTER.PerformLayout()
        CType(Me.FPS_RFQ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FPS_RFQ_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

#Region "Fonctions Fenetre"
    Private Sub FRM_RFQ_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    '
    'Fonction            : Ouverture de la fenetre courante ou de la fentre deja active si demandé sur un meme document.
    '
    Public Function open() As Boolean
        Dim chld As Form
        Dim rfqDejaOuvert As Boolean
        ' MdiParent must already be set before open is called, because the loop reads the parent's
        ' child windows.
        For Each chld In MyBase.MdiParent.MdiChildren
            ' Only other RFQ windows are compared, so this new form never matches itself.
            If TypeOf chld Is FRM_RFQ And Not chld Is Me Then
                Dim chldRFQ As FRM_RFQ = chld
                ' Each id held by the other window is compared with only the first id of this one.
                ' For example, if another window holds {12, 15} and this one starts with 15, the
                ' match is found at index 1.
                For rfq As Integer = 0 To chldRFQ.RFQ.GetUpperBound(0)
                    If chldRFQ.RFQ(rfq) = Me.RFQ(0) Then
                        rfqDejaOuvert = True
                        Exit For
                    End If
                Next
                ' On a match, this form disposes itself without being shown and activates the
                ' existing window, restoring it if it was minimized. open then keeps its default
                ' value of False.
                If rfqDejaOuvert Then
                    chld = Nothing
                    Dispose()
                    chldRFQ.Activate()
                    If chldRFQ.WindowState = FormWindowState.Minimized Then
                        chldRFQ.WindowState = FormWindowState.Normal
                    End If
                    Exit For
                End If
            End If

        Next
        ' When no duplicate is found, the form is shown and open returns True, so a caller can
        ' tell whether this instance became visible.
        If Not rfqDejaOuvert Then
            chld = Nothing
            Show()
            open = True
        End If
    End Function

#End Region

#Region "Gestion Event"
    '
    'Fonction            : Initialisation de la page de RFQ
    '
    Private Sub FRM_RFQ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim oneRFQ As Integer

        'Application de style au formulaire de l'application
        DebutAttente()
        ' The flag stays True until the end of Load, so TextChanged and SelectedIndexChanged
        ' events raised while the controls are filled do not set Changement.
        ChargementEnCours = True
        InitStyle(Me)


        'Test licence RFQ
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Duplication Then
            ' Duplication skips the rights check. Otherwise the row whose LIBELLE is Category_RFQ
            ' sets Modification or Lecture from its MODIFIER flag. If no such row exists,
            ' ModeOuverture keeps its earlier value.
            For i = 0 To DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                Select Case DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("LIBELLE")
                    Case "Category_RFQ"
                        If DroitsUtilisateur.Tables("CATEGORIES").Rows(i)("MODIFIER") Then
                            ModeOuverture = SPM_Core.Module1.ModeOuverture.Modification
                        Else
                            ModeOuverture = SPM_Core.Module1.ModeOuverture.Lecture
                        End If
                End Select
            Next
        End If


        'Chargement des champs obligatoires

        InitChampsObligatoires()
        InitMenuExtender(MenuExtender1)

        'Chargement des icones
        AfficheIcones()

        ' The first RFQ id is saved here so the matching tab can be selected after loading.
        oneRFQ = RFQ(0)
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Duplication Then
            ' General info is fetched first, and then combos and the spreadsheet are set up before
            ' AfficheGeneralInfos shows it.
            GetGeneralInfos()
            InitCombos()
            MiseEnFormeSpreadRFQ(FPS_RFQ_Sheet1)
            'Affichage info generales
            AfficheGeneralInfos()
        Else
            'Duplication du RFQ
            InitCombos()
            MiseEnFormeSpreadRFQ(FPS_RFQ_Sheet1)
            ' Duplication does not call GetGeneralInfos. It displays the lines and then calls
            ' InitDocNumber.
            AfficheLignes(True, 0, Nothing)
            InitDocNumber()
        End If
        InitMenus()
        InitModeOuverture(False)

        'Sélection du premier onglet rfq
        If oneRFQ <> 0 Then
            ' Tab i + 1 matches RFQ(i) because tab 0 is the master page. For example, with RFQ =
            ' {7, 9} and oneRFQ = 7, the page at index 1 is selected. A oneRFQ of zero leaves the
            ' master tab selected.
            For i = 0 To RFQ.GetUpperBound(0)
                If RFQ(i) = oneRFQ Then
                    TAB_RFQ.SelectedTab = TAB_RFQ.TabPages(i + 1)
                    Exit For
                End If
            Next
        End If
        ' Change tracking is switched back on only after everything has been displayed.
        ChargementEnCours = False
        FinAttente(False)
    End Sub

    '
    'Fonction            : Vérification de la fermeture du document
    '
    Private Sub FRM_RFQ_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Dim MsgEnr As DialogResult
        'fermeture de toutes les fenetres enfants de RFQ (frmSelectSite, SelectFormat, ListeDI)
        Dim emp As Form
        ' Child windows opened from this form are closed first. If any of them ends with Abort,
        ' this close is cancelled and this form's DialogResult becomes Abort, so callers can
        ' detect it.
        For Each emp In FenetresEnfants
            emp.Activate()
            emp.Close()
            If emp.DialogResult = DialogResult.Abort Then
                e.Cancel = True
                Me.DialogResult = DialogResult.Abort
                Exit Sub
            End If
        Next

        'Vérification que toutes les infos ont été enregistrées
        FPS_RFQ.EditMode = False


        ' The document is dirty if Changement is set or isDocModified reports a change. Cell
        ' editing in the spreadsheet is ended just before this test.
        If Changement Or isDocModified() Then
            ' DialogResult ends as No when the user declines to save, Yes after a successful save,
            ' and Abort when the user cancels or EnregistreRFQ fails. In both Abort cases the
            ' window stays open.
            DialogResult = DialogResult.No
            MsgEnr = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_RFQ"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If MsgEnr = DialogResult.Yes Then
                If Not EnregistreRFQ(False) Then
                    e.Cancel = True
                    DialogResult = DialogResult.Abort
                Else
                    DialogResult = DialogResult.Yes
                End If

            ElseIf MsgEnr = DialogResult.Cancel Then
                e.Cancel = True
                DialogResult = DialogResult.Abort
            End If
        End If
    End Sub


    Private Sub TBX_NUMBER_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TBX_NUMBER.TextChanged
        ' Text set by code while loading does not mark the document as changed.
        If Not ChargementEnCours Then
            Changement = True
        End If
    End Sub


    '
    'Fonction            : Cliquage sur le bouton de choix de numéro
    '
    Private Sub BTN_NUMBER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_NUMBER.Click
        Dim oneFormat As FRM_SelectFormat

        ' The selected site id is stored in GeneralRFQ and also passed to the selector.
        GeneralRFQ.IDSite = CBX_SITE.SelectedValue
        'Numéro de site en parametre
        oneFormat = New FRM_SelectFormat(FRM_SelectFormat.TypeDeDoc.Order, FRM_SelectFormat.SousTypeDeDoc.RFQ, CBX_SITE.SelectedValue)

        oneFormat.MdiParent = MdiParent
        oneFormat.FenetreParent = Me
        ' The selector's result is read in FRM_SELECTFORMAT_Closing. The selector is added to
        ' FenetresEnfants only when Open returns True, so that FRM_RFQ_Closing can close it later.
        AddHandler oneFormat.Closing, AddressOf FRM_SELECTFORMAT_Closing
        If oneFormat.Open() Then
            FenetresEnfants.Add(oneFormat)
        End If


    End Sub

    '
    'Fonction            : Fermeture de la page de selection de format
    '
    Private Sub FRM_SELECTFORMAT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim i As Integer
        Dim Message As FRM_Erreur
        Dim ex As Exception

        ' Only a Yes result is applied. getNumber(0) gives IDNumDoc, getNumber(1) gives the
        ' displayed number and getNumber(2) gives IDFormat.
        If CType(sender, FRM_SelectFormat).DialogResult = DialogResult.Yes Then
            GeneralRFQ.IDNumDoc = CType(sender, FRM_SelectFormat).getNumber(0)
            GeneralRFQ.IDFormat = CType(sender, FRM_SelectFormat).getNumber(2)
            TBX_NUMBER.Text = CType(sender, FRM_SelectFormat).getNumber(1)
            GeneralRFQ.Numero = TBX_NUMBER.Text
            ' The caption keeps the text before the first " -- " and appends the new number, so
            ' repeated changes replace the suffix instead of adding to it. For example, "RFQ --
            ' A1" becomes "RFQ -- B2".
            Me.Text = Me.Text.Split(New String() {" -- "}, StringSplitOptions.None)(0) & " -- " & GeneralRFQ.Numero

            If TAB_RFQ.TabPages.Count > 1 Then
                For i = 1 To TAB_RFQ.TabPages.Count - 1
                    ' Each RFQ tab is renamed to the number followed by the second element of that
                    ' tab's Tag.
                    TAB_RFQ.TabPages(i).Text = TBX_NUMBER.Text & " - " & TAB_RFQ.TabPages(i).Tag(1)
                    'Activation des onglets si le numéro de document a été changé
                    If Not TABRFQDejaActive(i) AndAlso RFQ(i - 1) <> 0 Then
                        Try
                            ' A tab that has not been loaded yet and has a nonzero RFQ id is
                            ' loaded now. If loading fails, an error is shown and the tab stays
                            ' marked as not loaded, so selecting it later tries again.
                            CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ)(True) = webRFQ.getGeneralInfos(RFQ(i - 1), "RFQ_PN", User.IDUser)

                            TABRFQDejaActive(i) = True

                        Catch ex
                            Message = New FRM_Erreur(ressource.GetString("Error_GettingRFQInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_RFQ"), FRM_Erreur.MessageErreurIcone.Error)
                            Message.ShowDialog()
                            Message.Dispose()
                        End Try
                    End If

                    ' NumberChanged is raised once for each RFQ tab inside the loop, and not at
                    ' all when only the master tab exists.
                    RaiseEvent NumberChanged(GeneralRFQ.Numero)
                Next
            End If
        End If
    End Sub

    '
    'Fonction            : Fermeture de la page de selection des vendor
    '
    Private Sub FRM_LISTE_VENDOR_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim VendorIDSource As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        Dim VendorIDDest As ArrayList
        Dim AddRow As Integer
        Dim i As Integer
        Dim j As Integer
        Dim AjoutCompteur As Integer
        Dim AjoutLigne As Integer

        ' GetSelectedID returning Nothing means no vendor was chosen, and the sheet is left
        ' unchanged.
        If Not VendorIDSource Is Nothing Then
            VendorIDDest = New ArrayList()

            'Récupération des lignes sélectionnées et recherche du ligne split le plus haut
            For i = 0 To FPS_RFQ.ActiveSheet.GetSelections().Length - 1
                ' Each selected row is mapped to a destination row. A split row is followed upward
                ' to the nearest non-split row above it, which is added only once. A plain row is
                ' added directly.
                For AddRow = FPS_RFQ.ActiveSheet.GetSelection(i).Row To FPS_RFQ.ActiveSheet.GetSelection(i).Row + FPS_RFQ.ActiveSheet.GetSelection(i).RowCount - 1
                    If LigneSplit(AddRow, FPS_RFQ.ActiveSheet) Then
                        j = AddRow - 1
                        While LigneSplit(j, FPS_RFQ.ActiveSheet)
                            j = j - 1
                        End While
                        If Not VendorIDDest.Contains(j) Then
                            VendorIDDest.Add(j)
                        End If
                    Else
                        VendorIDDest.Add(AddRow)
                    End If
                Next
            Next

            For i = 0 To VendorIDDest.Count - 1
                For j = 0 To VendorIDSource.Count - 1
                    ' AjouteInfosPN returns the number of rows it inserted. Each destination index
                    ' is shifted by AjoutLigne, the running total inserted before it. For example,
                    ' with destinations {2, 5} and two vendors that each insert one row,
                    ' AjoutLigne becomes 2 after row 2, and the second destination is addressed as
                    ' row 7.
                    AjoutCompteur += AjouteInfosPN(VendorIDDest(i) + AjoutLigne, CType(VendorIDSource(j), Object()), FPS_RFQ.ActiveSheet)
                Next
                AjoutLigne = AjoutCompteur
            Next

            'Ajout des vendors dans onglet
            For i = 0 To VendorIDSource.Count - 1
                ' Each chosen vendor gets its own tab, and that tab is flagged for refresh using
                ' element 0 of the vendor's entry as its id.
                AjouteOnglet(VendorIDSource(i), True)
                SetRefreshNeeded(CInt(VendorIDSource(i)(0)))
            Next
        End If

    End Sub

    '
    'Fonction            : Changement de page
    '
    Private Sub TAB_RFQ_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TAB_RFQ.SelectedIndexChanged
        ' Index 0 is the master page, so it needs no RFQ loading or refresh.
        If TAB_RFQ.SelectedIndex <> 0 Then
            'Si l'onglet n'a pas encore été activé, on charge les informations du RFQ
            If Not TABRFQDejaActive(TAB_RFQ.SelectedIndex) Then
                ' The RFQ index is the tab index minus one. An id of zero means there is no stored
                ' RFQ to fetch.
                If RFQ(TAB_RFQ.SelectedIndex - 1) <> 0 Then
                    Try
                        CType(TAB_RFQ.SelectedTab.Controls(0), CTabRFQ)(True) = webRFQ.getGeneralInfos(RFQ(TAB_RFQ.SelectedIndex - 1), "RFQ_PN", User.IDUser)
                    Catch ex As Exception
                        Dim Message As New FRM_Erreur(ressource.GetString("Error_GettingRFQInfo"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_RFQ"), FRM_Erreur.MessageErreurIcone.Error)
                        Message.ShowDialog()
                        Message.Dispose()
                    End Try

                End If
            End If
            ' A tab flagged for refresh receives the current GeneralRFQ.Lignes and redisplays its
            ' general info.
            If CType(TAB_RFQ.SelectedTab.Controls(0), CTabRFQ).GetSetRefreshNeeded Then
                CType(TAB_RFQ.SelectedTab.Controls(0), CTabRFQ).GetSetLignesRFQ = GeneralRFQ.Lignes
                CType(TAB_RFQ.SelectedTab.Controls.Item(0), CTabRFQ).AfficheGeneralInfos(False)
            End If
        End If
        ' The tab is marked as loaded even when fetching failed or was skipped. activeRFQ records
        ' the current index, including 0.
        TABRFQDejaActive(TAB_RFQ.SelectedIndex) = True
        activeRFQ = TAB_RFQ.SelectedIndex
    End Sub

    '
    'Fonction            : Impression du document
    '
    Private Sub PCT_PRINT_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim newReport As FRM_Report
        Dim Document As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim Msg As FRM_Erreur, MsgBox As FRM_InfoErreur

        Dim DataSet As DataSet
        Dim ChngRFQ As Boolean
        Dim i As Integer


        Dim oneReport As FRM_SelectReport

        ' Every RFQ tab must have a selected line. The first tab without one shows a warning and
        ' stops printing. Any tab with unsaved changes sets ChngRFQ.
        If TAB_RFQ.TabPages.Count > 1 Then
            For i = 1 To TAB_RFQ.TabPages.Count - 1
                If Not CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).LigneSelect() Then
                    MsgBox = New FRM_InfoErreur(ressource.GetString("Title_RFQ"), ressource.GetString("Error_SelectItem"), 0, FRM_InfoErreur.MessageErreurIcone.Warning, TalvoVia.Mode.Maintenance, False)
                    MsgBox.ShowDialog()
                    MsgBox.Dispose()
                    Exit Sub
                End If
                If CType(TAB_RFQ.TabPages(i).Controls(0), CTabRFQ).GetSetChangementRFQ Then
                    ChngRFQ = True
                End If
            Next
        End If

        ' Unsaved changes must be saved before printing. If the user declines, or the save fails,
        ' printing stops.
        If Changement Or ChngRFQ Then
            If MessageBox.Show(ressource.GetString("Question_SaveChanges"), ressource.GetString("Title_RFQ"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
                Exit Sub
            End If
            If Not EnregistreRFQ(True) Then
                Exit Sub
            End If
        End If

        ' Printing needs a nonzero general RFQ id.
        If GeneralRFQ.IDGeneralRFQ <> 0 Then
            Try
                ' Création du nouveau rapport
                newReport = New FRM_Report(ressource.GetString("Title_RFQ"))

                newReport.MdiParent = MdiParent
                newReport.FenetreParent = Me
                oneReport = New FRM_SelectReport("RFQ", False, FRM_SelectReport.TypeDoc.Quotation, 0)

                'Si l'utilisateur a cliqué sur un rapport
                If oneReport.ShowDialog = DialogResult.OK And Not oneReport.FileName = "" Then
                    DebutAttente()
                    Document = New ReportDocument()
                    ' Chargement  du fichier
                    Document.Load(oneReport.FileName)

                    DataSet = webRFQ.getPrintInfos(RFQ, -1, Nothing)
                    Document.SetDataSource(DataSet)
                    newReport.CRV_Viewer.ReportSource = Document
                    newReport.ExportFileName = GeneralRFQ.Numero
                    newReport.Show()

                End If
            Catch ex As Exception
                Msg = New FRM_Erreur(ressource.GetString("Error_GettingReport"), ex.Message & vbCr & ex.StackTrace, ressource.GetString("Title_RFQ"), FRM_Erreur.MessageErreurIcone.Error)
                Msg.ShowDialog()
                Msg.Dispose()
            End Try
            ' FinAttente runs after the Try block, even when the report dialog was cancelled and
            ' DebutAttente was never called.
            FinAttente(False)
        End If
    End Sub


    '
    'Fonction            : Changement de site
    '
    Private Sub CBX_SITE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_SITE.SelectedIndexChanged
        ' Site changes made while loading are ignored. Otherwise the document number is reset,
        ' listeners receive an empty number and the new site text, and the document is marked as
        ' changed.
        If Not ChargementEnCours Then
            InitDocNumber()
            RaiseEvent NumberChanged("")
            RaiseEvent SiteChanged(CBX_SITE.Text)
            Changement = True
        End If

    End Sub

#End Region

End Class
