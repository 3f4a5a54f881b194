''' <summary>
''' Wizard page that reads the shared price-list object on load and, when moving forward, stores
''' whether the vertical price mode was chosen.
''' </summary>
Public Class usr_pl_choice_priceMode
    Inherits AMS_Wizard.USR_Wizard

    Private m_obj As CWiz_PriceListObject

    Private Sub usr_pl_choice_priceMode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        m_obj = Process.DataObject

    End Sub

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Price selection"
        End Get
    End Property

    Public Overrides Sub onGoNext()
        ' Relies on Load having set m_obj before the wizard advances.
        m_obj.ModeVertical = rb_vertical.Checked
    End Sub


End Class
