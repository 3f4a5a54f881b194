' Shows lead-time performance statistics in an MDI document, and hands all data work (filtering,
' loading, saving, Excel export, close handling) to the CLTPref object passed to the constructor.
' The constructor binds that object to this form through setFrm. On Load, init fills the date
' formats, the site list and the origin and criticity sources, wires the vendor and customer
' pickers, then calls m_LT.init. Public properties give the current vendor, customer, origin and
' criticity filter values, where 0 or -1 means no filter. Reloads go through isModified first, so
' unsaved changes in m_LT can be saved or kept.
Imports SPM.Module1
Imports TalvoVia
Imports VB = Microsoft.VisualBasic
Public Class frm_stat_LeadtimePerformance
    Implements I_MdiDocument

    ''' <summary>
    ''' Supplied by the caller and tied to this form in the constructor; every load, filter, save
    ''' and export call goes through it.
    ''' </summary>
    Dim m_LT As CLTPref
    ''' <summary>
    ''' A value of -1 means no vendor filter; positive ids arrive through the IDVendor setter.
    ''' </summary>
    Dim m_idVendor As Integer = -1
    Dim m_idCustomer As Integer = -1
    ''' <summary>
    ''' Stays True while InitializeComponent runs, so radio-button CheckedChanged events raised
    ''' during designer setup exit before m_LT is assigned.
    ''' </summary>
    Dim m_chargement As Boolean = True
    Dim m_idOrigin As Integer = -1
    Dim m_idCriticite As Integer = -1

    Public Sub New(ByVal pref As CLTPref, Optional ByVal frmStat As frm_stat_LeadtimePerformance = Nothing)
        InitializeComponent()
        m_chargement = False

        m_LT = pref
        ' Must run before Load, because init later calls m_LT.init on the same object.
        m_LT.setFrm(Me, frmStat)
    End Sub
    Public Sub updateNBLines()
        ' The status bar shows the localized label followed directly by the line count from m_LT.
        ToolStripStatusLabel1.Text = GetLocalStr("NBLines") & m_LT.getNBLines()
    End Sub

    ''' <summary>
    ''' These keep the last positive id so that re-checking the filter checkbox restores it.
    ''' </summary>
    Dim m_lastIDVendor As Integer = -1
    Dim m_lastIDCustomer As Integer = -1
    Public Property IDVendor() As Integer
        Get
            Return m_idVendor
        End Get
        Set(ByVal value As Integer)
            ' Only positive ids are remembered; for example, setting 12 then -1 leaves m_idVendor
            ' at -1 but m_lastIDVendor at 12.
            If value > 0 Then
                m_lastIDVendor = value
            End If
            m_idVendor = value
        End Set
    End Property
    Public Property IDCustomer() As Integer
        Get
            Return m_idCustomer
        End Get
        Set(ByVal value As Integer)
            If value > 0 Then
                m_lastIDCustomer = value
            End If
            m_idCustomer = value
        End Set
    End Property

    Private Sub frm_stat_supplier_delay_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The event args are passed on, so m_LT decides whether closing goes ahead.
        m_LT.onClose(e)


    End Sub

    Private Sub frm_stat_LeadtimePerformance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        init()
    End Sub
    Public ReadOnly Property isModified() As Boolean
        Get
            Return m_LT.isModified()
        End Get
    End Property


    '-----------------------------
    ' INITIALISATION
    '-----------------------------
    Private Sub init()
        initDtp()
        initSite()
        bind()

        ' The picker calls vendorChange with the chosen id, which goes through the IDVendor setter
        ' and updates the remembered id.
        tbt_vendor.initControl(AddressOf vendorChange, False, Nothing)
        tbt_customer.initControl(AddressOf customerChange, False, Nothing)

        ' Init leadtime obj
        m_LT.init()

        ' Data loads on open only when a vendor or customer id was set before Load; otherwise the
        ' user starts extraction.
        If m_idVendor > 0 OrElse m_idCustomer > 0 Then loadData()
    End Sub
    Private Sub bind()
        bind_criticity.DataSource = DonneesStandard

        ' The origin choices are built in memory with ids 1 to 4, which are the values IDOrigin
        ' returns.
        Dim ds As New Dataset_Simple
        ds.DataTable1.AddDataTable1Row(1, GetLocalStr("leadtime_stock"))
        ds.DataTable1.AddDataTable1Row(2, GetLocalStr("leadtime_vendor"))
        ds.DataTable1.AddDataTable1Row(3, GetLocalStr("leadtime_ISStock"))
        ds.DataTable1.AddDataTable1Row(4, GetLocalStr("leadtime_ISVendor"))
        bind_origin.DataSource = ds

    End Sub
    Private Sub initDtp()
        dtp_debut.CustomFormat = DateCell.UserDefinedFormat
        dtp_fin.CustomFormat = DateCell.UserDefinedFormat

    End Sub
    Private Sub initSite()
        ' The site combo shows the SITE column and uses IDSITE as its value.
        Dim DsSite As DataSet = SPM_Core.Module1.rs_Site.getListeCombo(False)
        cbx_site.DisplayMember = "SITE"
        cbx_site.ValueMember = "IDSITE"
        cbx_site.DataSource = DsSite.Tables(0)
    End Sub

    Private Sub vendorChange(ByVal idVendor As Integer)
        Me.IDVendor = idVendor
    End Sub

    Private Sub customerChange(ByVal idCustomer As Integer)
        Me.IDCustomer = idCustomer
    End Sub

    '-----------------------------
    ' Chargement des données
    '-----------------------------
    Private Sub loadData()
        ' The local filter is applied before loading, so the new data is shown with the current
        ' filter choices.
        m_LT.applyLocalFilter()
        m_LT.loadDatas()
    End Sub

    Public ReadOnly Property IDOrigin() As Integer
        Get
            ' Returns 0 when the checkbox is off or nothing is selected; for example, selecting
            ' the second origin row returns 2.
            If chk_origin.Checked = False Then Return 0
            If bind_origin.Current Is Nothing Then
                Return 0
            Else
                Return CType(CType(bind_origin.Current, DataRowView).Row, Dataset_Simple.DataTable1Row).id
            End If

        End Get
    End Property
    Public ReadOnly Property IDCriticite() As Integer
        Get
            ' Follows the same rule as IDOrigin, with 0 meaning no criticity filter.
            If chk_criticity.Checked = False Then Return 0
            If bind_criticity.Current Is Nothing Then
                Return 0
            Else
                Return CType(bind_criticity.Current, Dataset_Simple.DataTable1Row).id
            End If


        End Get
    End Property

    '-----------------------------
    ' EVENTS
    '-----------------------------

    Private Sub chk_vendor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_vendor.CheckedChanged
        tbt_vendor.Enabled = chk_vendor.Checked
        ' Unchecking clears the active id but keeps the remembered one; checking restores it,
        ' which is still -1 if no vendor was ever picked.
        If chk_vendor.Checked = False Then
            m_idVendor = -1
        Else
            m_idVendor = m_lastIDVendor
        End If
    End Sub

    Private Sub chk_customer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_customer.CheckedChanged
        tbt_customer.Enabled = chk_customer.Checked
        If chk_customer.Checked = False Then
            m_idCustomer = -1
        Else
            m_idCustomer = m_lastIDCustomer
        End If
    End Sub


#Region "Barre d'outils"

    '-----------------------------
    ' Barre d'outils
    '-----------------------------

    Private Sub btn_extract_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_extract.Click
        ' With pending edits, Yes saves then reloads, No drops the edits and reloads, and Cancel
        ' keeps everything as it is.
        If isModified = False Then
            loadData()
        Else
            Dim res As DialogResult = MessageBox.Show(ressource.GetString("Question_Save"), Me.Text, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If res = DialogResult.Yes Then
                saveData()
            ElseIf res = DialogResult.Cancel Then
                Exit Sub
            End If

            loadData()
        End If


    End Sub

    Private Sub rb_all_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_all.CheckedChanged
        If m_chargement = True Then Exit Sub
        ' Each radio handler acts only for the button that becomes checked, so one switch runs a
        ' single local filter pass and no database reload.
        If rb_all.Checked = False Then Exit Sub
        m_LT.applyLocalFilter()
    End Sub

    Private Sub rb_delayed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_delayed.CheckedChanged
        If m_chargement = True Then Exit Sub
        If rb_delayed.Checked = False Then Exit Sub
        m_LT.applyLocalFilter()
    End Sub

    Private Sub rb_notJustified_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb_notJustified.CheckedChanged
        If m_chargement = True Then Exit Sub
        If rb_notJustified.Checked = False Then Exit Sub
        m_LT.applyLocalFilter()
    End Sub


    '-----------------------------
    ' Sauvegarder
    '-----------------------------
    Private Sub saveData()
        m_LT.saveDatas()
    End Sub

#End Region

#Region "IMdiDocument"
    Public ReadOnly Property CanBeCancel() As Object
        Get
            ' Returns False, so the document reports that it cannot be cancelled.
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBePrint() As Object Implements I_MdiDocument.CanBePrint
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanBeRefresh() As Object Implements I_MdiDocument.CanBeRefresh
        Get
            Return True
        End Get
    End Property

    Public Sub CancelDocument() Implements I_MdiDocument.CancelDocument

    End Sub

    Public Sub CloseDocument() Implements I_MdiDocument.CloseDocument

    End Sub

    Public ReadOnly Property MenuEnable() As Object Implements I_MdiDocument.MenuEnable
        Get
            Return True
        End Get
    End Property

    Public Sub PrintDocument() Implements I_MdiDocument.PrintDocument

    End Sub

    Public Sub RefreshDocument() Implements I_MdiDocument.RefreshDocument
        ' Refresh reloads directly through loadData.
        loadData()
    End Sub

    Public Sub SaveDocument() Implements I_MdiDocument.SaveDocument
        ' This prompt offers only Yes or No; answering No leaves the changes in m_LT unsaved.
        If isModified = False Then Exit Sub

        FinAttente(False)
        Dim res As DialogResult = MessageBox.Show(ressource.GetString("Question_Save"), Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If res = DialogResult.Yes Then
            saveData()
        End If

    End Sub

#End Region

    Private Sub btn_Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Excel.Click
        ' The export is delegated entirely to m_LT.
        m_LT.exportExcel()
    End Sub

    Private Sub chk_origin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_origin.CheckedChanged
        ' Only enables the combo; IDOrigin reads the checkbox itself when the filter value is
        ' needed.
        cbx_origin.Enabled = chk_origin.Checked
    End Sub

    Private Sub chk_criticity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_criticity.CheckedChanged
        cbx_criticity.Enabled = chk_criticity.Checked
    End Sub
End Class
