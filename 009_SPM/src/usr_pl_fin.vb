''' <summary>
''' Final wizard page that shows the import outcome by pointing its binding source at the shared
''' object's Result each time the page is entered.
''' </summary>
Public Class usr_pl_fin
    Inherits AMS_Wizard.USR_Wizard
    Private m_obj As CWiz_PriceListObject

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Importation report"

        End Get
    End Property

    Private Sub usr_pl_fin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        m_obj = Process.DataObject
    End Sub

    Public Overrides Sub EnterFromNext()
        bind.DataSource = m_obj.Result


    End Sub
End Class
