Imports FarPoint.Win.Spread

Public Class FRM_PO
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument


#Region "Déclaration des variables"

    Private IDPO As Integer
    '26/08/2008 - Pour la gestion des annulations de commandes sauvegard
    Private IDNewPO() As Integer
    ''' <summary>
    ''' -1 means no line is waiting to be edited; the closing code resets it to this value.
    ''' </summary>
    Private IndexEditPO As Integer = -1

    'Etendue de l'objet
    Private ModeOuverture As SPM_Core.Module1.ModeOuverture
    Private ChargementEnCours As Boolean  '28/11/2008 - Mode chargement : cest initialisé au début de l'ouverture de l'imprimée, et terminé à la fin
    '23/01/2008
    Public WithEvents CTU_PO As CTabPO
    Public WithEvents TAB_PO As CTabGlobalPO

    '11/08/2008 - Déclaration de la fenetre parent par rapport aux enfants
    Private FenParent As Form
    '17/09/2008 - Cette arraylist stocke les fenêtres enfants afin de les fermer
    Private FenetresEnfants As New ArrayList
#End Region

#Region "Elements Publiques"
    '20/08/2008 - Changement de mode Master/Conso -> Utilisé par les formes enfants
    Public Event ModeOuvertureChanged()
    Public Event CTabPOChanged()
    '04/09/2008 - Changement de l'index courant de line Spread lors de la sélection
    Public Event IndexLigneSpreadChanged(ByVal indexLigneSpread As Integer, ByVal NbLignes As Integer)
    'Event permettant de fermer la form d'info NP non parcourus
    Public Event FermerFRMPOInfos(ByVal IDPNSupprime As Integer)

#End Region

#Region "Initialisation"

    Public Sub New()
        Me.New(SPM_Core.Module1.ModeOuverture.LECTURE, 0, False)
    End Sub
    Public Sub New(ByVal ModeOuverture As Integer, ByVal IDPO As Integer)
        ' For callers holding the mode as a raw Integer, such as the mode 1 used when opening new
        ' orders.
        Me.New(CType(ModeOuverture, SPM_Core.Module1.ModeOuverture), IDPO, False)
    End Sub

    ''' <summary>
    ''' CONSULT gets the consolidated CTabGlobalPO in TAB_PO; every other mode gets the editing
    ''' CTabPO in CTU_PO. Only one of the two is ever created, and the members below pick one by
    ''' testing ModeOuverture against CONSULT.
    ''' </summary>
    Public Sub New(ByVal ModeOuverture As SPM_Core.Module1.ModeOuverture, ByVal IDPO As Integer, ByVal AEditer As Boolean)

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        Me.IDPO = IDPO
        Me.ModeOuverture = ModeOuverture
        'Consolidate mode 
        '16/06/2008 - Nouveau controle pour le S5/Consolidation
        If Me.ModeOuverture <> SPM_Core.Module1.ModeOuverture.CONSULT Then
            CTU_PO = New CTabPO()
            CTU_PO.FenetreParent = Me
            CTU_PO.Dock = DockStyle.Fill
            CTU_PO.Mode = Me.ModeOuverture
            CTU_PO.SetIDPO = IDPO
            Me.Controls.Add(CTU_PO)
        Else
            TAB_PO = New CTabGlobalPO()
            TAB_PO.FenetreParent = Me
            TAB_PO.Dock = DockStyle.Fill
            '18/04/2009 - MODIFICATION SEASONALITY
            TAB_PO.Mode = Me.ModeOuverture
            Me.Controls.Add(TAB_PO)
        End If

    End Sub


#End Region

    Private Sub FRM_PO_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub

    '23/01/2008 - Activation d'une PO déjà ouverte
    Public Function open() As Boolean
        '17/09/2008 - Balayage des fenêtres ouvertes afin de verifier que le document nest pas ouvert dans la MDI
        Dim SonAssociee As Form
        For Each SonAssociee In MdiParent.MdiChildren
            If TypeOf (SonAssociee) Is FRM_PO And SonAssociee IsNot Me Then
                Dim frm As FRM_PO = DirectCast(SonAssociee, FRM_PO)
                If frm.IDPO = Me.IDPO Then
                    SonAssociee = Nothing
                    Dispose()
                    frm.Activate()
                    If frm.WindowState = FormWindowState.Minimized Then
                        frm.WindowState = FormWindowState.Normal
                    End If
                    Exit Function
                End If
            End If
        Next
        SonAssociee = Nothing
        Show()
        Return True
    End Function


    Private Sub FRM_PO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DebutAttente()
        ChargementEnCours = True
        InitStyle(Me)
        ' Outside CONSULT, the rights table replaces the opening mode: CONTRIB when the
        ' Category_PO row allows MODIFIER, LECTURE otherwise. If several rows match, the last one
        ' wins; if none does, the mode is kept. The field is set directly, so no
        ' ModeOuvertureChanged is raised, and CTU_PO keeps the mode it was given in the
        ' constructor.
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.CONSULT Then
            'Recherche Droit
            For i As Integer = 0 To SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                Select Case SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE")
                    Case "Category_PO"
                        If CBool(SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("MODIFIER")) Then
                            ModeOuverture = SPM_Core.Module1.ModeOuverture.CONTRIB
                        Else
                            ModeOuverture = SPM_Core.Module1.ModeOuverture.LECTURE
                        End If
                End Select
            Next
        End If

        InitChampsObligatoires()
        'Initialisation des composants
        InitModeOuverture()
        ChargementEnCours = False
        FinAttente(False)
    End Sub

    Private Sub FRM_PO_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        '17/09/2008 - Fermeture de toutes les fenetres enfants
        Dim SonAssociee As Form
        ' Children close in the order they were added. When one ends with DialogResult Abort, the
        ' children before it are already closed and the ones after it stay open.
        For Each SonAssociee In FenetresEnfants
            SonAssociee.Activate()
            SonAssociee.Close()
            If SonAssociee.DialogResult = System.Windows.Forms.DialogResult.Abort Then
                '11/08/2008 - Si l'une des forms enfant nest pas fermable, annulation de la fermeture de la form parent
                e.Cancel = True
                Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                Exit Sub
            End If
        Next

        'Proposer la sauvegarde à l'utilisateur
        'Modification du message
        If Me.ModeOuverture <> SPM_Core.Module1.ModeOuverture.CONSULT Then
            ' Ends any cell edit in progress before CTU_PO is asked whether the order changed.
            Me.CTU_PO.FPS_PO.EditMode = False
            If CTU_PO.GetChangement Then
                ' No stays the result when the user declines to save. A failed save or Cancel
                ' keeps the window open and reports Abort.
                Me.DialogResult = DialogResult.No
                Select Case MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_PO"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    Case Windows.Forms.DialogResult.Yes
                        'Sauvegarder le PN et déclencher l'envoi de mail : tester la fonction d'enregistrement
                        If Not Me.CTU_PO.EnregistrePO(False) Then
                            e.Cancel = True
                            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                        Else
                            Me.DialogResult = System.Windows.Forms.DialogResult.Yes
                        End If
                    Case Windows.Forms.DialogResult.Cancel
                        'Fermer en annulant : la fenetre reste ouverte
                        e.Cancel = True
                        Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                End Select
            End If
        Else
            ' In CONSULT mode the question is asked whenever the grid has rows, whether or not
            ' anything changed.
            If TAB_PO.FPS_PO_Sheet1.RowCount <> 0 Then
                Me.DialogResult = DialogResult.No
                Select Case MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), ressource.GetString("Title_PO"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                    Case Windows.Forms.DialogResult.Yes
                        'Sauvegarder le PN et déclencher l'envoi de mail : tester la fonction d'enregistrement
                        If Not TAB_PO.EnregistrePO(False) Then
                            ' A failed save clears the pending edit index before the close is
                            ' cancelled. A successful save leaves DialogResult at No.
                            If IndexPOAEditer <> -1 Then IndexPOAEditer = -1
                            e.Cancel = True
                            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                        End If
                    Case Windows.Forms.DialogResult.No
                        'Annuler toutes les modifs
                        If IndexPOAEditer <> -1 Then
                            IndexPOAEditer = -1
                            e.Cancel = True
                            Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                        End If
                    Case Windows.Forms.DialogResult.Cancel
                        'Fermer en annulant : la fenetre reste ouverte
                        If IndexPOAEditer <> -1 Then IndexPOAEditer = -1
                        e.Cancel = True
                        Me.DialogResult = System.Windows.Forms.DialogResult.Abort
                End Select
            End If
        End If

        '26/08/2008 - By pass pour la suprression d'une commandes cest a dire quon ouvre une instance sur les commandes sauvegardes
        If Not TAB_PO Is Nothing AndAlso Not TAB_PO.FenetreParent.IDNewPO Is Nothing Then
            For j As Integer = 0 To TAB_PO.FenetreParent.IDNewPO.GetUpperBound(0)
                '11/08/2008 - Ouverture des form enfant de la nouvelle PO qui vient dtre créée automatiquement par le programme
                Dim fen As FRM_PO = New FRM_PO(SPM_Core.Module1.ModeOuverture.Modification, TAB_PO.FenetreParent.IDNewPO(j))
                fen.IDPO = TAB_PO.FenetreParent.IDNewPO(j)
                fen.MdiParent = MdiParent
                fen.FenetreParent = Me
                If fen.open Then
                    FenetresEnfants.Add(fen)
                End If
            Next
        End If
    End Sub

    '17/06/2008 -Ajout d'une form enfant
    Public Sub AddChildrenForm(ByRef frmChildren As Form)
        ' Children registered here are closed, in this order, before this form closes, and any one
        ' of them can keep it open.
        FenetresEnfants.Add(frmChildren)
    End Sub

    'Initialisation en fonction du mode d'ouverture
    Private Sub InitModeOuverture()
        ' LECTURE and CONTRIB stop here. Case Else uses TAB_PO, which the constructor creates only
        ' in CONSULT mode.
        Select Case ModeOuverture
            Case SPM_Core.Module1.ModeOuverture.LECTURE
                Exit Sub
            Case SPM_Core.Module1.ModeOuverture.CONTRIB
                Exit Sub
            Case Else
                'Modif
                If TAB_PO.CTXMNU_PO_ADD.Visible Then TAB_PO.CTXMNU_PO_ADD.Enabled = True
                For i As Integer = 0 To SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows.Count - 1
                    If SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("LIBELLE") = "Category_PO" Then
                        If CBool(SPM_Core.Module1.DroitsUtilisateur.Tables("CATEGORIES").Rows(i).Item("MODIFIER")) Then
                            TAB_PO.FPS_PO_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
                            'Sélection de ligne entière
                            TAB_PO.FPS_PO_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
                            TAB_PO.FPS_PO_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
                        End If
                        ' Only the first Category_PO row is read here, whereas the loading loop
                        ' lets the last matching row win.
                        Exit For
                    End If
                Next
        End Select
    End Sub

    '19/06/2008 - Ajout d'infos sur un produit manquant
    Public Sub AjouteInfosPN(ByVal sender As Object)
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.CONSULT Then
            CTU_PO.AjouteInfosPN(sender)
        Else
            TAB_PO.AjouteInfosPN(sender)
        End If
    End Sub

    '18/09/2008
    Private Sub TAB_PO_SelectedIndexPOChanged() Handles TAB_PO.SelectedIndexPOChanged
        RaiseEvent CTabPOChanged()
    End Sub
    '04/09/2008
    Private Sub TAB_PO_IndexLigneSpreadChanged(ByVal indexLigneSpread As Integer, ByVal NbLignes As Integer) Handles TAB_PO.IndexLigneSpreadChanged
        RaiseEvent IndexLigneSpreadChanged(indexLigneSpread, NbLignes)
    End Sub

    Private Sub TAB_PO_FermerFRMPOInfos(ByVal IDPNSupprime As Integer) Handles TAB_PO.FermerFRMPOInfos
        RaiseEvent FermerFRMPOInfos(IDPNSupprime)
    End Sub

    'Initialise les champs obligatoires 
    Private Sub InitChampsObligatoires()
        TBX_NUMBER.BackColor = Constantes.K_COLOR_FORM_COMPULSORYFIELD
    End Sub

#Region "Propriétés de la form"
    '20/08/2008 - Propriété du mode d'ouverture
    Public Property Mode() As Integer
        Get
            Return Me.ModeOuverture
        End Get
        Set(ByVal value As Integer)
            ' Only the event is raised; the hosted tab control is neither rebuilt nor given the
            ' new mode.
            Me.ModeOuverture = CType(value, SPM_Core.Module1.ModeOuverture)
            RaiseEvent ModeOuvertureChanged()
        End Set
    End Property

    '26/08/2008 - propriété du tableau des commandes sauvegardés afni de detecter une suppression
    Public Property IDNouvellesPO() As Integer()
        Get
            Return IDNewPO
        End Get
        Set(ByVal value As Integer())
            IDNewPO = value
        End Set
    End Property
    '17/09/2008 - proprit pour sassocier une fenetre parent
    Public WriteOnly Property FenetreParent() As Form
        Set(ByVal value As Form)
            FenParent = value
        End Set
    End Property

    '17/09/2008 - proprit pour recuprer la collection des fenetres enfants
    Public ReadOnly Property FenEnfants() As ArrayList
        Get
            Return FenetresEnfants
        End Get
    End Property
    '10/10/2008 - propriété sur l'index du PN à éditer
    ''' <value>Index du PN à éditer.</value>
    Public Property IndexPOAEditer() As Integer
        Get
            Return IndexEditPO
        End Get
        Set(ByVal value As Integer)
            IndexEditPO = value
        End Set
    End Property

    '08/01/2008 - Délégation dans le formulaire de la notion de document
    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument
        ' CTU_PO exists only outside CONSULT mode. CanBeRefresh, CanBePrint and MenuEnable return
        ' False in that mode.
        CTU_PO.RefreshDoc()
    End Sub
    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        ' Does nothing in CONSULT mode; that view saves through TAB_PO when the window closes.
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.CONSULT Then CTU_PO.Save()
    End Sub
    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument
        CTU_PO.Print()
    End Sub
    Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument
        CTU_PO.cancel()
    End Sub
    Public ReadOnly Property MenuEnable() As Object Implements I_MdiDocument.MenuEnable
        Get
            If ModeOuverture <> SPM_Core.Module1.ModeOuverture.CONSULT Then Return True Else Return False
        End Get
    End Property
    Public ReadOnly Property CanBeRefresh() As Object Implements I_MdiDocument.CanBeRefresh
        Get
            If ModeOuverture <> SPM_Core.Module1.ModeOuverture.CONSULT Then Return True Else Return False
        End Get
    End Property
    Public ReadOnly Property CanBePrint() As Object Implements I_MdiDocument.CanBePrint
        Get
            If ModeOuverture <> SPM_Core.Module1.ModeOuverture.CONSULT Then Return True Else Return False
        End Get
    End Property

    Public ReadOnly Property CanBeCancel() As Object
        Get
            Return True
        End Get
    End Property
#End Region

#Region " Methodes Publiques d'interface "
    '08/01/2008 - proprit pour fermer la fentre enfant
    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument
        Me.Close()
    End Sub
#End Region


    Private Sub FPS_PO_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles FPS_PO.CellClick

    End Sub
End Class
