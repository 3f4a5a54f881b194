''' <summary>
''' Dialog for choosing an exchange-rate date: the caller passes a date and a modification flag,
''' then reads back the date, the apply-to-all choice and whether the date changed. Outside
''' modification mode, both controls are disabled at load, so the date is only shown.
''' </summary>
Public Class FRM_EXCHRATEDATE

    Private m_IsModification As Boolean
    Private m_IsChangement As Boolean

    Public Sub New()
        ' Cet appel est requis par le concepteur.
        InitializeComponent()
    End Sub

    Public Sub New(ByVal ExchangeRateDate As Date, ByVal IsModification As Boolean)
        Me.New()
        Me.DTP_RATEDATE.Value = ExchangeRateDate
        Me.m_IsModification = IsModification
        ' This reset comes after setting the picker, because that assignment can raise
        ' ValueChanged and set the flag before the user acts.
        Me.m_IsChangement = False
    End Sub

    ''' <summary>
    ''' Retourne True si la date est appliquée à toutes les lignes
    ''' </summary>
    Public ReadOnly Property IsApplyToAllLines() As Boolean
        Get
            Return CHB_APPLYTOALLLINES.Checked
        End Get
    End Property

    Public ReadOnly Property ExchRateDate() As Date
        Get
            Return DTP_RATEDATE.Value
        End Get
    End Property

    Public ReadOnly Property IsChangement() As Boolean
        Get
            Return Me.m_IsChangement
        End Get
    End Property

    Private Sub FRM_EXCHRATEDATE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not Me.m_IsModification Then
            'date d'opération
            Me.CHB_APPLYTOALLLINES.Enabled = False
            Me.DTP_RATEDATE.Enabled = False
        End If
    End Sub

    Private Sub DTP_RATEDATE_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTP_RATEDATE.ValueChanged
        ' This is set on any later change, even if the user picks the original date again.
        m_IsChangement = True
    End Sub

End Class
