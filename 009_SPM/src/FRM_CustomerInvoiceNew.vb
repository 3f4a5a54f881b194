' Hosts a WPF customer invoice view inside a Windows Forms MDI document and passes the document
' commands on to its view model. Each constructor first publishes shared reference data to
' SPM_WPF.Module1 through init. It then creates the view model, either empty or loaded by id, and
' binds it as the DataContext of the hosted view. The host stays hidden until the Load handler
' shows it. Print, refresh and save go to the view model, and closing is cancelled when its Save
' returns False.
Imports System.Windows
Imports SPM_WPF

Public Class frm_customerInvoiceNew
    Implements I_MdiDocument

    Sub New()
        MyBase.New()
        InitializeComponent()
        ' init runs before the view model is created, so the Module1 values are already set when
        ' its constructor runs.
        Me.init()
        vm = New CustomerInvoiceViewModel()

        ' CType throws InvalidCastException if the host's child is not a CustomerInvoiceView.
        Dim view As CustomerInvoiceView = CType(eh.Child, CustomerInvoiceView)
        view.DataContext = vm
        ' Hidden here and made visible again in the Load handler.
        eh.Visible = False
        'recalcule la fenetre visible pour update
        view.InvalidateVisual()

    End Sub

    Sub New(ByVal id As Integer)
        MyBase.New()
        InitializeComponent()
        Me.init()
        vm = New CustomerInvoiceViewModel(id)
        Dim view As CustomerInvoiceView = CType(eh.Child, CustomerInvoiceView)
        view.DataContext = vm
        'hide the window while loading is in progress
        eh.Visible = False
        'recalcule la fenetre visible pour update
        view.InvalidateVisual()
    End Sub

    Private Sub init()
        ' These are shared Module1 fields, so every new instance of this form overwrites the
        ' values set by the previous one.
        SPM_WPF.Module1.User = User
        SPM_WPF.Module1.Devises = DonneesStandard.Devises
        SPM_WPF.Module1.TVA = DonneesStandard.TVA
        SPM_WPF.Module1.DelaisPayements = DonneesStandard.DelaisPayements
        SPM_WPF.Module1.ModePayements = DonneesStandard.ModePayements
        SPM_WPF.Module1.Translator = CTranslator.getInstance
        SPM_WPF.Module1.TypeFactureRRQ = DonneesStandard.TypesFactureRRQ
        SPM_WPF.Module1.TextTranslator = CTranslator.getInstance()
    End Sub

    Dim vm As CustomerInvoiceViewModel

    Private Sub frm_customerInvoiceNew_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Save runs on every attempt to close; a False result keeps the form open.
        If vm.Save = False Then
            e.Cancel = True
        End If

    End Sub

    Private Sub frm_customerInvoiceNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        eh.Visible = True

    End Sub

    Public ReadOnly Property CanBeCancel() As Object
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBePrint() As Object Implements I_MdiDocument.CanBePrint
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property CanBeRefresh() As Object Implements I_MdiDocument.CanBeRefresh
        Get
            Return True
        End Get
    End Property

    Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument
    End Sub

    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument
    End Sub

    Public ReadOnly Property MenuEnable() As Object Implements I_MdiDocument.MenuEnable
        Get
            Return True
        End Get
    End Property

    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument
        Me.vm.Print()
    End Sub

    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument
        Me.vm.Refresh()
    End Sub

    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        Me.vm.Save()
    End Sub
End Class
