' Hosts a WPF certification view inside this Windows Forms dialog and connects it to a view model.
' The constructor wires the view model's refresh, save and open-vendor events to this form's
' handlers. Data comes in as a typed dataset from rs_Vendor, and only its changed rows are sent
' back on save. Closing with unsaved changes asks whether to save, discard or stay.
Imports SPM_WPF
Imports TalvoVia
Imports SPM.Module1
Imports SPM_Core
Imports SPM_Core.DATABASE


''' <summary>
''' Dialog used to manage vendor certifcations
''' </summary>
Public Class frm_vendorCertifications

    Private vm As New VendorCertivViewModel

    ''' <summary>
    ''' Default constructor
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ElementHost1.Child = New VendorCertifView
        AddHandler vm.RefreshNeeded, AddressOf refreshData
        AddHandler vm.SaveNeeded, AddressOf save
        AddHandler vm.openVendorEvent, AddressOf openVendor
        Dim view As VendorCertifView = ElementHost1.Child
        view.DataContext = vm
        Dim rights = Module_UserRights.GetUserRights(Module_UserRights.eCategories.Category_Vendor)
        ' Editing is allowed in the view only when the user has modify rights on vendors.
        vm.DroitModif = rights.R_Modify
    End Sub

    Private Sub openVendor(ByVal idTiers As Integer)
        DebutAttente()
        Dim frmVendor As New FRM_VENDOR
        frmVendor.MdiParent = m_MDI
        frmVendor.IDTiers = idTiers

        If frmVendor.open() Then
            frmVendor.Show()
        End If
        FinAttente(False)
    End Sub


    Private Sub refreshData()
        DebutAttente()
        Dim ds As New dts_vendorCertifications()
        Dim cds = rs_Vendor.getVendorCertifications()
        cds.ReadDataIntoDataSet(ds)
        vm.User = User
        ' A fresh dataset replaces the view model's data on every refresh.
        vm.DTS = ds
        FinAttente(False)
    End Sub


    Private Sub save()

        If Not vm.Modified Then
            Return
        End If

        DebutAttente()
        ' GetChanges keeps only the added, modified or deleted rows, so unchanged certifications
        ' are not sent.
        Dim ds As dts_vendorCertifications = CType(vm.DTS.GetChanges(), dts_vendorCertifications)
        Dim ii = rs_Vendor.saveVendorCertifications(ds, User.IDUser)
        ' The service's result is applied back to the in-memory TBL_INFOSFOUR table.
        PeldeRex.CIDAffecter.ReAffect(vm.DTS.TBL_INFOSFOUR, ii, 2153)
        FinAttente(False)
    End Sub


    Private Sub frm_vendorCertifications_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not vm.Modified() Then
            ' without modification is nothing to close
        Else

            Me.DialogResult = DialogResult.No
            ' Modifications detected ...
            Dim res = MessageBox.Show(ressource.GetString("Question_SaveBeforeClosing"), Me.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            ' Yes saves and then lets the form close, Cancel keeps it open, and No closes it
            ' without saving.
            If res = DialogResult.Yes Then
                save()
            ElseIf res = DialogResult.Cancel Then
                e.Cancel = True
            Else
                ' No, we discard anyway ... nothing to do
            End If

        End If
    End Sub

    Private Sub frm_vendorCertifications_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Update()
    End Sub
End Class
