Imports System.Windows.Forms
Imports System.Data


''' <summary>
''' Fills an outlet combo box and a dependent store combo box from two datasets fetched once through
''' web services at construction. The outlet list binds directly. Each outlet selection filters the
''' stored store table in memory, binds the matching stores and preselects the one flagged as
''' default. Web service failures are shown in an error dialog, and the wait indicator is ended in
''' every case.
''' </summary>
Public Class CComboOutletStoreManager

    Dim m_dts_outlet As DataSet
    Dim m_dts_store As DataSet
    Dim WithEvents m_cbx_outlet As ComboBox
    Dim WithEvents m_cbx_store As ComboBox
    ''' <summary>
    ''' When False, the store filter also requires idtiers_siteprop to equal the selected outlet.
    ''' </summary>
    Dim m_withDistributors As Boolean

    Public Sub New(ByRef cbxOutlet As ComboBox, ByRef cbxStore As ComboBox, ByVal withDistributors As Boolean)
        m_cbx_outlet = cbxOutlet
        m_cbx_store = cbxStore
        m_withDistributors = withDistributors
        load()
    End Sub

    Private Sub load()
        DebutAttente()
        Try
            m_dts_outlet = webSite.getListeCombo(m_withDistributors)
            m_dts_store = webStore.getListe_WithOutlet()
            RempliCBX_Outlet()
        Catch ex As Web.Services.Protocols.SoapException
            Dim myErr As New FRM_Erreur("FRM_Inventory_Load", ex.Message & vbCr & ex.StackTrace, "LOAD OUTLET STORE", FRM_Erreur.MessageErreurIcone.Error)
            myErr.ShowDialog()
            myErr.Dispose()
        Finally
            FinAttente(False)
        End Try
    End Sub

    Private Sub RempliCBX_Outlet()
        Try
            m_cbx_outlet.DisplayMember = "SITE"
            m_cbx_outlet.ValueMember = "IDSITE"
            ' Store filling happens only in the SelectedIndexChanged handler, on outlet selection.
            m_cbx_outlet.DataSource = m_dts_outlet.Tables(0)
        Catch ex As Web.Services.Protocols.SoapException
            Dim myErr As New FRM_Erreur("FRM_Inventory_Load", ex.Message & vbCr & ex.StackTrace, "INIT CBX OUTLET", FRM_Erreur.MessageErreurIcone.Error)
            myErr.ShowDialog()
            myErr.Dispose()
        End Try
    End Sub

    Private Sub RempliCBX_Store()
        Try
            m_cbx_store.DisplayMember = "CODENAME"
            m_cbx_store.ValueMember = "IDTIERS"
            ' Example: outlet 5 gives the filter "idtiers_outlet = 5", extended with " and
            ' idtiers_siteprop = 5" when distributors are excluded.
            Dim myselect As String = "idtiers_outlet = " & m_cbx_outlet.SelectedValue
            If Not m_withDistributors Then
                myselect += (" and idtiers_siteprop = " & m_cbx_outlet.SelectedValue)
            End If
            'pour eviter d'avoir les entrants de type Inventaire 
            m_cbx_store.DataSource = GetlisteDepotPourUnOutlet(myselect)
            Try
                ' The default lookup ignores the distributor filter, and any failure here is
                ' swallowed so the list stays bound without a default.
                Dim tstDefaut = m_dts_store.Tables(0).Select("idtiers_outlet = " & m_cbx_outlet.SelectedValue & " and defaut = 1")
                If tstDefaut.Length > 0 Then
                    m_cbx_store.SelectedValue = tstDefaut(0)("idtiers")
                End If
            Catch ex As Exception

            End Try
        Catch ex As Web.Services.Protocols.SoapException
            Dim myErr As New FRM_Erreur("FRM_Inventory_Load", ex.Message & vbCr & ex.StackTrace, "INIT CBX STORE", FRM_Erreur.MessageErreurIcone.Error)
            myErr.ShowDialog()
            myErr.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the rows matching a DataTable.Select filter into an empty clone of the store table,
    ''' so the combo box gets its own table holding only those stores.
    ''' </summary>
    Private Function GetlisteDepotPourUnOutlet(ByVal myselect As String) As DataTable
        Dim myNewRs As DataTable
        myNewRs = m_dts_store.Tables(0).Clone
        Dim myLigne As DataRow
        Dim i As Integer

        Dim rspTemp() As DataRow
        rspTemp = m_dts_store.Tables(0).Select(myselect)
        For i = 0 To rspTemp.Length - 1
            myLigne = rspTemp(i)
            myNewRs.ImportRow(myLigne)
        Next

        Return myNewRs
    End Function

    Private Sub CBX_OUTLET_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles m_cbx_outlet.SelectedIndexChanged
        RempliCBX_Store()
    End Sub
End Class
