''' <summary>
''' Shows a two-option choice for a synchronisation and a warning that depends on the choice.
''' SetConfig must be called before the form is shown. It stores the order-status and enough-restock
''' flags that UpdateMessageAvertissement reads, and clicking either option re-runs that method.
''' GetChoix then reports 1 or 2.
''' </summary>
Public Class FRM_SynchroAvecModifFour

    Private m_PoStatusAdvanced As Boolean
    Private m_flagEnoughInRestock As Boolean

    Public Sub New()

        ' Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        BTN_Chx1.Checked = True
    End Sub

    Private Sub UpdateMessageAvertissement()
        ' The first warning needs all three conditions. If option 2 is chosen while the status is
        ' advanced, the supplier warning shows instead, along with PictureBox2.
        If (m_PoStatusAdvanced And m_flagEnoughInRestock And BTN_Chx1.Checked) Then
            TBX_Avertissement.Text = GetLocalStr("Synchro_Avertissement_PoSent_butenouginrestock")
            PictureBox2.Visible = False
        ElseIf m_PoStatusAdvanced Then
            TBX_Avertissement.Text = GetLocalStr("Synchro_Avertissement_fournisseur")
            PictureBox2.Visible = True
        Else
            TBX_Avertissement.Text = GetLocalStr("Synchro_Avertissement_PoNotSent")
            PictureBox2.Visible = False
        End If
    End Sub

    Public Sub SetConfig(ByVal PoStatusAdvanced As Boolean, ByVal qtyDispoRestock As Decimal, ByVal qtyToHave As Decimal)
        Dim texte As String
        ' Equality counts as enough, so 5 available for 5 needed sets the flag.
        m_flagEnoughInRestock = (qtyDispoRestock >= qtyToHave)
        m_PoStatusAdvanced = PoStatusAdvanced
        ' With nothing in restock, option 1 is disabled and option 2 forced, so GetChoix can only
        ' return 2.
        If qtyDispoRestock <= 0 Then
            BTN_Chx1.Enabled = False
            BTN_Chx1.Checked = False
            BTN_Chx2.Checked = True
        Else
            BTN_Chx1.Checked = True
            If m_flagEnoughInRestock Then
                texte = GetLocalStr("Synchro_Choix1_Restockage")
            Else
                texte = GetLocalStr("Synchro_Choix1_Restockage_et_synchro")
            End If
            texte = texte.Replace("%QTENEEDED", qtyToHave.ToString)
            texte = texte.Replace("%QTERESTOCK", qtyDispoRestock.ToString)
            ' This can be negative: 4 needed with 10 available gives -6.
            texte = texte.Replace("%QTECOMPLEMENT", (qtyToHave - qtyDispoRestock).ToString)
            BTN_Chx1.Text = texte
        End If
        UpdateMessageAvertissement()
    End Sub

    ''' <summary>
    ''' Returns 2 whenever option 1 is unchecked, without reading BTN_Chx2 itself.
    ''' </summary>
    Public ReadOnly Property GetChoix() As Integer
        Get
            If BTN_Chx1.Checked Then
                Return 1
            Else
                Return 2
            End If
        End Get
    End Property

    Private Sub BTN_Chx1ou2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_Chx1.Click, BTN_Chx2.Click
        UpdateMessageAvertissement()
    End Sub

    Private Sub FRM_SynchroAvecModifFour_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
