' Loads a work order's kits into an editable grid and saves them when OK is pressed. Both
' constructors fill BindingKits, either from the work order store or from a list the caller passes
' in, and then call init. init ties the grid binder, the navigator and the serial-number box to
' BindingKits.
Imports TalvoVia
Public Class frm_kitMaking


    Private m_gridSel As CDatagridviewSelectionManager
    Private m_gb As PeldeRex.CGridBinder

    Public Sub New(ByVal idWo As Integer)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Toutes les actions d'initialisation supplémentaire quand l'InitialiweComponent
        ' est terminée doivent être ajoutées ci-dessous.
        DebutAttente()
        BindingKits.DataSource = SPM_Core.rs_WorkOrder.getMaking(idWo)
        FinAttente(False)
        init()

    End Sub
    Public Sub New(ByVal kits As KIT.CKITMaking_KITList)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Toutes les actions d'initialisation supplémentaire quand l'InitialiweComponent
        ' est terminée doivent être ajoutées ci-dessous.
        BindingKits.DataSource = kits
        init()
    End Sub
    Private Sub init()
        m_gridSel = New CDatagridviewSelectionManager(Grid_Lgns)
        m_gb = New CGridBinderSPM(CGridBinderSPM.eGRIDID.KITMAKING, Grid_Lgns)

        m_gb.setSource("SE", BindingKits)
        BindingNavigator1.BindingSource = BindingKits
        ' Set only once, from the kit that is current when the form opens.
        tbx_SN.Enabled = CType(BindingKits.Current, KIT.CKITMaking_KIT).Serialized
    End Sub

    Public ReadOnly Property Kits() As KIT.CKITMaking_KITList
        Get
            Return DirectCast(BindingKits.DataSource, KIT.CKITMaking_KITList)
        End Get
    End Property

    Private Sub ctx_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Does nothing when no row is selected. The receipt form is shown only if open() returns
        ' True.
        If m_gb.Bind.Current Is Nothing Then Exit Sub

        DebutAttente()
        Dim form As New FRM_RECEIPT
        form.IDReception = DirectCast(m_gb.Bind.Current, KIT.CKITMaking_SE).IDRece
        form.MdiParent = m_MDI
        If form.open() Then
            form.Show()
        End If
        FinAttente(False)
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click

        ' Validate and EndEdit push pending edits into the kit objects so that saveMaking sees
        ' them.
        Me.Validate()
        BindingKits.EndEdit()
        DebutAttente()
        SPM_Core.rs_WorkOrder.saveMaking(Kits)
        FinAttente(False)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frm_kitMaking_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, whether OK or Cancel was pressed.
        m_gb.updateDescriptor()
    End Sub
End Class
