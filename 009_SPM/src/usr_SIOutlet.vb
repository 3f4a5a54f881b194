' Fills two linked site and store combo boxes and, on Next, copies the selected site and store
' IDs, the store's text and the chosen date into the shared import data object.
Imports PeldeRex
Public Class usr_SIOutlet
    Inherits AMS_Wizard.USR_Wizard

    Private m_siteManager As CComboOutletStoreManager
    Private m_obj As CWiz_StockImportObject

    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Other information"
        End Get
    End Property

    Private Sub usr_SIOutlet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The manager is created only once, so reloading the control does not rebuild the combos.
        If Me.m_siteManager Is Nothing Then

            Me.m_siteManager = New CComboOutletStoreManager(Me.cbx_site, Me.cbx_store, False)
        End If
        Me.m_obj = Me.m_process.DataObject

    End Sub
    Public Overrides Sub onGoNext()
        Me.m_obj.IDSite = CInt(Me.cbx_site.SelectedValue)
        Me.m_obj.IDStore = CInt(Me.cbx_store.SelectedValue)
        Me.m_obj.Store = Me.cbx_store.Text
        Me.m_obj.ImportDate = Me.dtp_date.Value
    End Sub
End Class
