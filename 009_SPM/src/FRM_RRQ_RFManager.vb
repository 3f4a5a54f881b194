''' <summary>
''' Asks whether a repair request gets a new receipt or is linked to an existing one; OK stores the
''' choice in Choix and closes the dialog with OK.
''' </summary>
Public Class FRM_RRQ_RFManager

    Private m_rrq As TalvoVia.CRepairReq
    Private m_choix As ERFManager

    Public Enum ERFManager
        create
        link
    End Enum

    Public ReadOnly Property Choix() As ERFManager
        Get
            Return m_choix
        End Get
    End Property

    Public Sub New(ByVal rrq As TalvoVia.CRepairReq)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.m_rrq = rrq

    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click

        If rb_create.Checked = True Then
            m_choix = ERFManager.create
            DialogResult = Windows.Forms.DialogResult.OK
        Else
            m_choix = ERFManager.link
            DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

End Class
