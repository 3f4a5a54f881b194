Imports TalvoVia.Third

Partial Public Class FRM_Store
    Inherits System.Windows.Forms.Form
    Implements I_MdiDocument

    Private Index As Integer
    Private Changement As Boolean
    Private FenParent As Form

    Public WriteOnly Property IDTiers() As Integer
        Set(ByVal value As Integer)
            ' Store must already hold an object here, otherwise this assignment raises a
            ' NullReferenceException.
            Store.IDTiers = value
        End Set
    End Property

    Public Property IndexDepot() As Integer
        Get
            Return Index
        End Get
        Set(ByVal value As Integer)
            Index = value
        End Set
    End Property

    ''' <summary>
    ''' The depot is returned as Object, so callers cast it back to CStore.
    ''' </summary>
    Public ReadOnly Property GetDepot() As Object
        Get
            Return Store
        End Get
    End Property


    Public WriteOnly Property FenetreParent() As System.Windows.Forms.Form
        Set(ByVal value As System.Windows.Forms.Form)
            FenParent = value
        End Set
    End Property

    ''' <summary>
    ''' Cancel, print and refresh are reported as unsupported, which matches their empty handlers
    ''' below.
    ''' </summary>
    Public ReadOnly Property CanBeCancel() As Object
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBePrint() As Object Implements I_MdiDocument.CanBePrint
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBeRefresh() As Object Implements I_MdiDocument.CanBeRefresh
        Get
            Return False
        End Get
    End Property

    Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument
        'Non implémenté
    End Sub

    Public ReadOnly Property MenuEnable() As Object Implements I_MdiDocument.MenuEnable
        Get
            Return True
        End Get
    End Property

    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument
        'Non implémenté
    End Sub

    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument
        'Non implémenté
    End Sub

    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        ' Nothing is asked or saved unless Changement is set. Answering No skips the save but
        ' leaves the flag as it was.
        If Changement Then
            If MessageBox.Show(ressource.GetString("Question_Save"), ressource.GetString("Title_Store"), _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                EnregistreStore(True)
            End If
        End If
    End Sub

    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument
        ' Closing does not ask about unsaved changes; only SaveDocument prompts.
        Me.Close()
    End Sub



    ''' <summary>
    ''' Shows this window, or, when another FRM_Store window already shows the same record, brings that one
    ''' forward, disposes this one and returns False. MdiParent must be set first.
    ''' </summary>
    Public Function open() As Boolean
        For Each MDIchild As Form In Me.MdiParent.MdiChildren
            If TypeOf MDIchild Is FRM_Store AndAlso MDIchild IsNot Me Then
                Dim fen As FRM_Store = CType(MDIchild, FRM_Store)
                If Store.IDTiers > 0 AndAlso fen.Store.IDTiers = Me.Store.IDTiers Then
                    Me.Dispose()
                    fen.Activate()
                    If fen.WindowState = FormWindowState.Minimized Then fen.WindowState = FormWindowState.Normal
                    Return False
                End If
            End If
        Next
        Me.Show()
        Return True
    End Function


    ''' <summary>
    ''' Builds the controls and the empty record the window works on.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Store = New TalvoVia.Third.CStore
    End Sub

    ''' <summary>
    ''' Joins the window's own set-up as FRM_Site does: grids, menus, mode, combos, then, for an
    ''' existing store, its general fields.
    ''' </summary>
    Private Sub FRM_Store_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ChargementEnCours = True
        DebutAttente()

        InitStyle(Me)
        InitChampsObligatoires()
        InitMenuExtender(MenuExtender1)
        AfficheIcones()
        MiseEnFormeSpread()
        InitMenus()
        InitModeOuverture()
        InitCombos()
        If ModeOuverture <> SPM_Core.Module1.ModeOuverture.Creation Then AfficheInfosStore()

        FinAttente(False)
        ChargementEnCours = False
    End Sub

    ''' <summary>
    ''' Builds the store window and opens it in the window of WndParent. Returns Nothing when open()
    ''' shows another window already holding this store.
    ''' </summary>
    Friend Shared Function CreateForm(ByVal modeouverture As SPM_Core.Module1.ModeOuverture, ByVal id As Integer, ByVal WndParent As Form) As FRM_Store
        Dim res As New FRM_Store
        res.Mode = CInt(modeouverture)
        res.IDTiers = id
        res.MdiParent = If(WndParent Is Nothing, m_MDI, If(WndParent.MdiParent, m_MDI))
        res.FenetreParent = WndParent
        If res.open() Then Return res
        Return Nothing
    End Function

End Class
