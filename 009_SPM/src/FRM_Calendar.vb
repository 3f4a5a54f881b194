' Modal date picker. InitDialog must run before display to set the title and initial date.
' Afterwards, IsDateChanged tells whether the user altered the selection and GetDate returns its
' start.
Option Strict On
Option Explicit On

Public Class FRM_Calendar


#Region " Constructeur "
    Public Sub New()
        MyBase.New()
        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

    End Sub

#End Region

#Region " Initilaise le Dialog "
    Private m_IsChangement As Boolean = False
    Private m_ChargementEnCours As Boolean = False
    Public Sub InitDialog(ByVal Titre As String, ByVal DisplayDate As Date)
        Me.Text = Titre
        ' An unset Date equals MinValue, so a caller passing no real date gets today.
        If Date.Compare(DisplayDate, DateTime.MinValue) = 0 Then DisplayDate = CDate(Date.Now)

        ' The flag stays raised around the SetDate and range assignments so that DateChanged
        ' events they trigger do not count as user changes.
        m_ChargementEnCours = True
        Me.MC_CALENDAR.SetDate(DisplayDate)
        Me.MC_CALENDAR.MinDate = Constantes.MIN_DATE
        Me.MC_CALENDAR.MaxDate = Constantes.MAX_DATE
        m_ChargementEnCours = False
    End Sub
#End Region

#Region " Verifie si la date a changer "
    Public ReadOnly Property IsDateChanged() As Boolean
        Get
            Return m_IsChangement
        End Get
    End Property
#End Region

#Region " Récupere la date "
    Public ReadOnly Property GetDate() As Date
        Get
            Return Me.MC_CALENDAR.SelectionRange.Start
        End Get
    End Property
#End Region

#Region " EVENTS "

    Private Sub MC_CALENDAR_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC_CALENDAR.DateChanged
        If m_ChargementEnCours Then Exit Sub
        m_IsChangement = True
    End Sub

#End Region

End Class
