' Hosts a WPF TestFactureView inside a Windows Forms MDI document and passes document commands to
' its view model. The constructor creates the view model once and binds it to the view. Refresh
' and save go to that view model, and closing the form asks it to update its descriptor.
Partial Public Class Frm_testFacture
    Implements I_MdiDocument

    Private vm As SPM_WPF.TestFactureViewModel

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' InitializeComponent must run first, because eh and its child view exist only after it.
        Dim view As SPM_WPF.TestFactureView = eh.Child
        ' The view model takes the shared rs_TestFacture data and the standard WPF grid
        ' configuration. vm is assigned only here, so the later calls rely on this constructor.
        vm = New SPM_WPF.TestFactureViewModel(SPM_Core.Module1.rs_TestFacture, DonneesStandard.WPFGridConfig)
        view.DataContext = vm
    End Sub


    Public ReadOnly Property CanBeCancel As Object
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBePrint As Object Implements I_MdiDocument.CanBePrint
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBeRefresh As Object Implements I_MdiDocument.CanBeRefresh
        Get
            Return True
        End Get
    End Property

    Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument

    End Sub

    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument

    End Sub

    Public ReadOnly Property MenuEnable() Implements I_MdiDocument.MenuEnable
        Get
            Return True
        End Get
    End Property

    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument

    End Sub

    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument
        vm.refreshDocument()
    End Sub

    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        vm.saveDocument()
    End Sub

    Private Sub Frm_testFacture_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' This runs on FormClosing, before the form goes away, so the view model still holds its
        ' current state when it updates the descriptor.
        vm.updateDescriptor()
    End Sub
End Class
