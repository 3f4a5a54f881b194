' Hosts a WPF barometer view inside a WinForms form and gives it a view model that holds the site
' list. When the view model raises RefreshNeeded with a site id, refreshData loads that store's
' barometer into the model. One instance is reused: open() restores and brings it forward.
Imports TalvoVia
Imports SPM_Core
Imports System.Windows.Forms
Imports System.Windows

Public Class frm_barometreMagasin

    Dim vm As New SPM_WPF.BarometreMagasinViewModel

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        vm.Sites = rs_Site.getListeComboWPF(True).DataTable1
        AddHandler vm.RefreshNeeded, AddressOf refreshData
        Dim view As SPM_WPF.BarometreMagasinView
        ' The hosted child must be a BarometreMagasinView for this assignment to succeed.
        view = Me.ElementHost1.Child
        view.DataContext = vm
    End Sub

    Public Sub open()
        If Me.WindowState = Windows.Forms.FormWindowState.Minimized Then
            Me.WindowState = Windows.Forms.FormWindowState.Normal
        End If
        Me.Show()
        Me.Activate()
    End Sub

    Private Sub FRM_CalculDevise_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A user close only hides the form, so open() reuses this instance with its view model, site
        ' list and handler intact.
        If e.CloseReason = Windows.Forms.CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub refreshData(ByVal idsite As Integer)
        vm.Barometre = rs_Delivery.getBarometreFromIDStore(idsite)
    End Sub

End Class
