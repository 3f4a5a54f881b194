' The Load handler binds the unit, currency and condition combos to standard data tables, sets
' currency and condition to 1, and registers the vendor callback. It also takes the break manager
' only when the data object is a CWiz_importObject. onGoNext uses whether m_man is set to choose
' which object receives the values. AllowNext lets the wizard move on only when the vendor is
' valid. Certificates are edited in a modal dialog and copied back into the data object.
Imports TalvoVia
''' <summary>
''' Vendor, condition, currency, date and certifications of an imported price list. Serves both
''' price list wizards: the older one keeps them in the break manager of CWiz_importObject, the
''' newer one in CWiz_PriceListObject; both carry Certif.
''' </summary>
Public Class usr_otherInfos
    Private m_man As CBreakManager
    Private m_idvendor As Integer

    Private Sub usr_otherInfos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.bind_uom.DataSource = DonneesStandard
        Me.bind_uom.DataMember = "uoms"
        Me.bind_devise.DataSource = DonneesStandard
        Me.bind_devise.DataMember = "devises"
        Me.cbx_devise.SelectedValue = 1
        Me.bind_cond.DataSource = DonneesStandard
        Me.bind_cond.DataMember = "conditions"
        Me.cbx_cond.SelectedValue = 1

        Me.tbt_vendor.initControl(AddressOf idVendorChanged, True, Nothing)
        ' For any other data object m_man stays Nothing, which sends onGoNext down the
        ' CWiz_PriceListObject branch.
        If TypeOf m_process.DataObject Is CWiz_importObject Then Me.m_man = CType(m_process.DataObject, CWiz_importObject).BreakManager
        Me.dtp.Format = DateTimePickerFormat.Custom
        Me.dtp.CustomFormat = DateCell.UserDefinedFormat
    End Sub
    ''' <summary>
    ''' Callback for the vendor control; it keeps only the most recently chosen vendor id.
    ''' </summary>
    Private Sub idVendorChanged(ByVal idTiers As Integer)
        Me.m_idvendor = idTiers
    End Sub
    Public Overrides Sub EnterFromNext()
        EP.Clear()
        ' The certificate box is refreshed each time this page is entered through EnterFromNext.
        Me.setCertifs()
    End Sub
    Public Overrides Sub onGoNext()
        DebutAttente()

        ' EndEdit commits any pending edits on the bindings before the combo values are read.
        Me.bind_cond.EndEdit()
        Me.bind_devise.EndEdit()
        Me.bind_uom.EndEdit()

        ' Without a break manager, the data object is cast to CWiz_PriceListObject, which takes
        ' only the ids and the date. The cast throws for any other type.
        If Me.m_man Is Nothing Then
            Dim obj As CWiz_PriceListObject = CType(m_process.DataObject, CWiz_PriceListObject)
            obj.IDDevise = CInt(Me.cbx_devise.SelectedValue)
            obj.IDCond = CInt(Me.cbx_cond.SelectedValue)
            obj.IDVendor = Me.m_idvendor
            obj.DateImport = Me.dtp.Value
            FinAttente(False)
            Exit Sub
        End If
        ' The break manager receives both the id and the displayed text for currency, condition
        ' and vendor.
        Me.m_man.setDevise(CInt(Me.cbx_devise.SelectedValue), Me.cbx_devise.Text)
        Me.m_man.setCond(CInt(Me.cbx_cond.SelectedValue), Me.cbx_cond.Text)
        Me.m_man.setVendor(Me.m_idvendor, Me.tbt_vendor.Text)
        Me.m_man.setDate(Me.dtp.Value)

        ' Duplicates are removed only after all four values have been set.
        CType(m_process.DataObject, CWiz_importObject).BreakManager.removeDoublons()
        FinAttente(False)
    End Sub
    Public Overrides ReadOnly Property LeftName() As String
        Get
            Return "Other information"
        End Get
    End Property

    Private Function validate() As Boolean
        Dim OK As Boolean = True
        Me.EP.Clear()
        ' Only the vendor is checked: its text must name the picked vendor. The combos and the date
        ' picker always hold a value.
        tbt_vendor.checkIfTextAndIdOk(m_idvendor)
        If Not tbt_vendor.isIdAndTextValide Then
            EP.SetError(tbt_vendor, "Please choose a vendor")
            OK = False

        End If
        Return OK
    End Function
    Public Overrides Function AllowNext() As Boolean

        Return Me.validate()
    End Function

    Private Sub btn_certif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_certif.Click
        ' The dialog starts from the current certificates; any result other than OK leaves them as
        ' they were.
        Dim cert As CCert = m_process.DataObject.Certif
        Using frmcr As New frm_certifs(cert, SPM_Core.Module1.ModeOuverture.Importation, False)
        If frmcr.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' A copy is stored because the dialog, and the object it exposes, is disposed when the
            ' Using block ends.
            m_process.DataObject.Certif = frmcr.Certif.Copy
            Me.setCertifs()
        End If
        End Using
    End Sub
    Public Sub setCertifs()
        Me.tbx_certif.Certif = m_process.DataObject.Certif
    End Sub
End Class
