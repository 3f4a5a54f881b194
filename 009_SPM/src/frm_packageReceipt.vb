Imports System.Windows.Forms.Integration
Imports SPM_WPF

Public Class frm_packageReceipt
    Public Shared Sub ShowWin()
        Dim win As New frm_packageReceipt
        ' Opens as a non-modal MDI child of m_MDI; each call creates a new window.
        win.MdiParent = m_MDI
        win.Show()
    End Sub
    ''' <summary>
    ''' viewModel
    ''' </summary>
    ''' <remarks></remarks>
    Private vm As PackageReceiptViewModel


    ''' <summary>
    ''' Constructeur
    ''' </summary>
    ''' <remarks>initialisation des composants et du viewModel</remarks>
    Public Sub New()
        'initialisation des composants
        Me.InitializeComponent()

        'on recupere le view Model
        '========================================================
        vm = New PackageReceiptViewModel(SPM_Core.Module1.rs_Site, SPM_Core.Module1.rs_Receipt, SPM_Core.Module1.rs_PersonnalData, CTranslator.getInstance, User)

        'on donne le viewModel à la vue
        '========================================================
        Dim vue As PackageReceiptView = EH.Child
        vue.DataContext = vm
        ' The WPF host stays hidden until the Load handler shows it.
        EH.Visible = False
    End Sub

    ''' <summary>
    ''' A la fermeture du formulaire
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frm_packageReceipt_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused when the view model forbids quitting or when SaveOnQuit returns
        ' False. SaveOnQuit is not called when quitting is forbidden. The descriptor is updated
        ' only when both checks pass.
        If Not vm.allowQuit Then
            e.Cancel = True
        ElseIf Not vm.SaveOnQuit Then
            e.Cancel = True
        Else
            vm.updateDescriptor()
        End If
    End Sub

    Private Sub frm_packageReceipt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        EH.Visible = True
    End Sub
End Class
