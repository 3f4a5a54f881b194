Imports SPM_Core

Public Class frm_testWpfRepairReq
    Dim vm As SPM_WPF.usr_rep_lgncmdclientViewModel
    Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        vm = New SPM_WPF.usr_rep_lgncmdclientViewModel(rs_RepairReq, rs_PersonnalData, CTranslator.getInstance)
        ' Child is the view created in InitializeComponent.
        Dim v As SPM_WPF.usr_rep_lgncmdclientView = EH.Child
        v.DataContext = vm


        ' The host is hidden here and only shown in Load.
        EH.Visible = False
        v.InvalidateVisual()


    End Sub

    Private Sub frm_testWpfRepairReq_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EH.Visible = True
    End Sub
End Class
