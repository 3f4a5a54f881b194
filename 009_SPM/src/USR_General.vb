' Binds the general header of a repair requisition (site, currency, priority, customer, dates,
' tray and document number) to the requisition's CMD row and to its owning form. setReq receives
' both objects, binds the lists, then either fills the controls from the row or sets the default
' currency, and then shows the tray, works out the number through InitDocNumber and shows the
' user. After that, each change handler writes edits straight into CMD unless the form's document
' is loading, while updateReq copies every control back in one pass. In creation mode, a site
' change hands the old format and number to tryToAnnuleResa and proposes a number for the new
' site.
Imports TalvoVia
Imports SPM_Core.Module1
Public Class USR_General
#Region "Attributes"
    Private m_req As CRepairReq
    ''' <summary>
    ''' Owning form, used for its opening mode, its loading flag, the customer change and
    ''' forceClose.
    ''' </summary>
    Private m_frmReq As FRM_RepairReq
    Private m_Sites As DTS_Sites
    ''' <summary>
    ''' Set once initControl has wired TextBoxTiers1, so later calls from Load do not register the
    ''' callbacks again.
    ''' </summary>
    Private m_isTiersTextInitialized As Boolean
#End Region
#Region "Properties"
#End Region
#Region "Public Methods"
    ''' <summary>
    ''' bind runs first so the combo lists are filled before the SelectedValue assignments below
    ''' look for matching items.
    ''' </summary>
    Public Sub setReq(ByRef req As CRepairReq, ByVal frmReq As FRM_RepairReq)
        m_req = req
        m_frmReq = frmReq
        bind()

        ' Outside creation the stored values are shown, and the customer box and currency combo
        ' are locked.
        If Not (frmReq.ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation) Then

            'systemOUT:Initialisation des diffèrents champs texts tiers num et noms.
            TextBoxTiers1.initIdTiers(m_req.CMD.IDCLIENT)
            CBX_CURRENCY.SelectedValue = m_req.CMD.IDDEVISE
            CBX_PRIORITYLEVEL.SelectedValue = m_req.CMD.IDCRITICITE
            CBX_SITE.SelectedValue = m_req.CMD.IDSITE
            ' Checked first because reading a null column of the typed row throws.
            If Not m_req.CMD.IsREFCLIENTNull Then TBX_CUSTOMER_REF.Text = m_req.CMD.REFCLIENT
            'Fin systemOUT.
            DTP_DATE.Value = m_req.CMD.DATECMD
            DTP_RECEIPT.Value = m_req.CMD.DATERECEPTIONCMD
            TextBoxTiers1.ReadOnly = True
            CBX_CURRENCY.Enabled = False
        Else

            CBX_CURRENCY.SelectedValue = GetIDDeviseDefaut()
        End If


        ' Runs after CBX_SITE is set, because InitDocNumber asks for the formats of the selected
        ' site.
        setBanetteStr()
        InitDocNumber()
        If m_frmReq.ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
            TBX_USER.Text = User.Prenom & " " & User.Nom
        Else
            TBX_USER.Text = m_req.CMD.USER_DOC
        End If
        Dim ds As DataSet
        ds = webDocType.getFormatSubTypeDoc("ORD", "BD_RepairRequisition", CBX_SITE.SelectedValue)
        If ds.Tables(0).Rows.Count = 0 Then
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Does nothing until setReq has supplied a requisition.
    ''' </summary>
    Private Sub setNumdoc()
        If (Not m_req Is Nothing) Then
            TBX_NUMBER.Text = m_req.CMD.NUMDOC
        End If
    End Sub
    ''' <summary>
    ''' Does nothing until setReq has supplied a requisition.
    ''' </summary>
    Private Sub setBanetteStr()
        If (Not m_req Is Nothing) Then
            TBX_TRAY.Text = m_req.CMD.BANETTE
        End If
    End Sub
    Public Sub bind()
        ' Sites are limited to those returned for the current user; currency and priority each
        ' draw from DonneesStandard through their own binding source. Runs from both Load and
        ' setReq.
        Me.Bind_Site.DataSource = rs_RepairReq.getListeSites(User.IDUser)
        Me.Bind_Devises.DataSource = DonneesStandard
        Me.Bind_PriorityLevel.DataSource = DonneesStandard
        ' Mono's combo loses its selection when its list is reset; .NET keeps it at the list's position.
        CBX_PRIORITYLEVEL.SelectedIndex = Bind_PriorityLevel.Position
    End Sub
    Private Sub BTN_NUMBER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_NUMBER.Click
        ' Opens the format selector for the current site as an MDI child; its choice is applied in
        ' FRM_SELECTFORMAT_Closing.
        Dim frmAffect As New FRM_SelectFormat(FRM_SelectFormat.TypeDeDoc.Order, FRM_SelectFormat.SousTypeDeDoc.RRQ, CBX_SITE.SelectedValue)
        frmAffect.MdiParent = m_MDI
        frmAffect.FenetreParent = m_MDI
        AddHandler frmAffect.Closing, AddressOf FRM_SELECTFORMAT_Closing
        frmAffect.Open()
    End Sub

    Private Sub FRM_SELECTFORMAT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Only a Yes result is applied: getNumber(0), (1) and (2) go to IDNUMDOC, NUMDOC and
        ' IDFORMAT, and the new number is shown.
        If CType(sender, FRM_SelectFormat).DialogResult = Windows.Forms.DialogResult.Yes Then
            m_req.CMD.IDNUMDOC = CType(sender, FRM_SelectFormat).getNumber(0)
            m_req.CMD.NUMDOC = CType(sender, FRM_SelectFormat).getNumber(1)
            m_req.CMD.IDFORMAT = CType(sender, FRM_SelectFormat).getNumber(2)
            TBX_NUMBER.Text = m_req.CMD.NUMDOC
        End If
    End Sub
#End Region
#Region "Private Methods"
    Private Sub USR_General_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Skips initialisation in the designer, where the data calls made by bind cannot run.
        If Me.DesignMode = True Then
            Exit Sub
        End If
        initDTP()
        bind()
        initControl()
    End Sub

    Private Sub initDTP()
        ' Both pickers use the same user-defined date format as the grid cells.
        DTP_DATE.CustomFormat = DateTimeCell.UserDefinedFormat
        DTP_RECEIPT.CustomFormat = DateTimeCell.UserDefinedFormat
    End Sub

    Public Sub initControl()
        If (m_isTiersTextInitialized) Then
            Exit Sub
        End If
        ' customerChanged is called with the chosen customer id, and getIDSite lets the box read
        ' the currently selected site.
        TextBoxTiers1.initControl(AddressOf customerChanged, True, AddressOf getIDSite)
        m_isTiersTextInitialized = True


    End Sub

    Private Function getIDSite() As Integer

        Return CBX_SITE.SelectedValue

    End Function

    Public Sub customerChanged(ByVal idTiers As Integer)

        ' A locked customer shows the lock message and closes the whole requisition form;
        ' otherwise the form is told the new customer id.
        If rs_Customer.isCustomerLocked(idTiers) Then
            FRM_CUSTOMER.ShowLockedMessage()
            m_frmReq.forceClose(Nothing)
        Else
            m_frmReq.TiersChange(idTiers)
        End If
    End Sub

    Private Sub CBX_SITE_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_SITE.SelectedValueChanged
        ' Guards against selection changes raised by bind before setReq has supplied a
        ' requisition.
        If Not m_req Is Nothing Then
            If Not m_frmReq.ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
                Exit Sub
            End If
            ' While the document is loading, or when no format is set yet, there is no number to
            ' hand back to tryToAnnuleResa.
            If Not m_frmReq.Doc.ChargementEnCours And Not m_req.CMD.IsIDFORMATNull Then
                webDocType.tryToAnnuleResa(m_req.CMD.IDFORMAT, TBX_NUMBER.Text, 0)
            End If
            m_req.CMD.IDSITE = CBX_SITE.SelectedValue
            InitDocNumber()
            ' The customer is cleared both on screen and in the row (IDCLIENT 0) whenever the site
            ' changes.
            TextBoxTiers1.Text = ""
            m_req.CMD.IDCLIENT = 0
        End If
    End Sub

    ''' <summary>
    ''' In mode 2 this cancels the previous number's reservation, takes the site's first format and
    ''' proposes its next number. Otherwise it only shows the stored number and locks the number
    ''' button. If the site returns no format, a previously assigned number and format are cleared and
    ''' the dataset state is left as it was.
    ''' </summary>
    Public Sub InitDocNumber()
        ' Stops once the owning form has started disposing, so no number is looked up or touched.
        If m_frmReq.Disposing Then
            Exit Sub
        End If
        If m_frmReq.ModeOuverture = SPM_Core.Module1.ModeOuverture.Creation Then
            If Not m_req.CMD.IsIDFORMATNull Then
                webDocType.tryToAnnuleResa(m_req.CMD.IDFORMAT, TBX_NUMBER.Text, 0)
            End If
            '-- On récupère uniquement le format par défaut pour éviter de tout charger dans le select 
            Dim ds As DataSet
            ds = webDocType.getFormatSubTypeDoc("ORD", "BD_RepairRequisition", CBX_SITE.SelectedValue)
            If ds.Tables(0).Rows.Count = 0 Then
                If Not m_req.CMD.IsIDFORMATNull Then
                    TBX_NUMBER.Text = ""
                    m_req.CMD.NUMDOC = ""
                    m_req.CMD.SetIDFORMATNull()
                End If
                Exit Sub
            End If

            ' Only the first format row is used: with formats A then B, IDFORMAT becomes A and
            ' TBX_NUMBER gets getNextDocNumber(A, False).
            m_req.CMD.IDFORMAT = CInt(ds.Tables(0).Rows(0).Item("IDFORMAT"))
            TBX_NUMBER.Text = webDocType.getNextDocNumber(m_req.CMD.IDFORMAT, False)
            m_req.CMD.NUMDOC = TBX_NUMBER.Text
        Else
            '-- Sinon on charge le format du document (pour ne pas le changer bien sur)

            TBX_NUMBER.Text = m_req.CMD.NUMDOC
            ' Outside creation the number button stays disabled, so the document's format and
            ' number cannot be replaced.
            BTN_NUMBER.Enabled = False

        End If
        ' Accepts every pending change in the whole requisition dataset, not only the number
        ' fields, so the rows read as unmodified afterwards.
        m_req.Dataset.AcceptChanges()
    End Sub

    Private Sub BTN_TRAY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTN_TRAY.Click
        Dim struct As New FRM_Liste.ListeBanette
        ' The tray list is filtered by the selected site and the repair-requisition subtype.
        struct.IDSite = CBX_SITE.SelectedValue
        struct.SubDocType = "BD_RepairRequisition"
        Dim FrmListe As New FRM_Liste(struct, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, -1, True, False, False)
        FrmListe.MdiParent = m_MDI
        FrmListe.FenetreParent = m_MDI
        AddHandler FrmListe.Closing, AddressOf FRM_LISTE_TRAY_Closing
        FrmListe.Open()
    End Sub
    Private Sub FRM_LISTE_TRAY_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Nothing happens when no tray is returned. Only the first selected row is used: column 0
        ' is the id, 1 the tray value shown in TBX_TRAY, and 2 its description.
        Dim arr As ArrayList = CType(sender, FRM_Liste).GetSelectedID
        If arr IsNot Nothing Then
            Me.TBX_TRAY.Text = arr(0)(1)
            m_req.CMD.IDBANETTE = arr(0)(0)
            m_req.CMD.BANETTE = arr(0)(1)
            m_req.CMD.BANETTEDESCRIPTION = arr(0)(2)
        End If
    End Sub

    ''' <summary>
    ''' Copies every header control into CMD, regardless of ChargementEnCours; REFCLIENT is written
    ''' even when the box is empty. The customer and IDBANETTE are not copied here: they are set
    ''' through customerChanged and the tray list.
    ''' </summary>
    Public Sub updateReq()
        With m_req.CMD
            .NUMDOC = TBX_NUMBER.Text
            .IDSITE = CBX_SITE.SelectedValue
            .DATECMD = DTP_DATE.Value
            .DATERECEPTIONCMD = DTP_RECEIPT.Value
            .IDDEVISE = CBX_CURRENCY.SelectedValue
            .BANETTE = TBX_TRAY.Text
            .IDCRITICITE = CBX_PRIORITYLEVEL.SelectedValue
            .REFCLIENT = TBX_CUSTOMER_REF.Text
        End With

    End Sub

#End Region
#Region "New Instanciation"
    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()
        ' initControl checks this flag so that the customer box is wired only once.
        Me.m_isTiersTextInitialized = False
    End Sub
#End Region

    Private Sub CBX_CURRENCY_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_CURRENCY.SelectedValueChanged
        If m_frmReq Is Nothing Then Exit Sub
        ' The row is left unchanged while loading, but the calculator's total currency follows the
        ' combo in every case.
        If Not m_frmReq.Doc.ChargementEnCours Then
            m_frmReq.RepairRequisition.CMD.IDDEVISE = CBX_CURRENCY.SelectedValue
        End If
        m_frmReq.m_calcul.IdDeviseTotal = CBX_CURRENCY.SelectedValue



    End Sub
    Private Sub DTP_DATE_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTP_DATE.ValueChanged
        ' Each handler below exits before setReq and skips the write while loading, so the values
        ' setReq copies into the controls are not written back to the row.
        If m_frmReq Is Nothing Then Exit Sub
        If Not m_frmReq.Doc.ChargementEnCours Then
            m_frmReq.RepairRequisition.CMD.DATECMD = DTP_DATE.Value
        End If
    End Sub

    Private Sub DTP_RECEIPT_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DTP_RECEIPT.ValueChanged
        If m_frmReq Is Nothing Then Exit Sub
        If Not m_frmReq.Doc.ChargementEnCours Then
            m_frmReq.RepairRequisition.CMD.DATERECEPTIONCMD = DTP_RECEIPT.Value
        End If
    End Sub

    Private Sub TBX_CUSTOMER_REF_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBX_CUSTOMER_REF.TextChanged
        If m_frmReq Is Nothing Then Exit Sub
        If Not m_frmReq.Doc.ChargementEnCours Then
            m_frmReq.RepairRequisition.CMD.REFCLIENT = TBX_CUSTOMER_REF.Text
        End If

    End Sub
    Private Sub CBX_CURRENCY_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_CURRENCY.SelectedIndexChanged
        If m_frmReq Is Nothing Then Exit Sub
        If Not m_frmReq.Doc.ChargementEnCours Then
            m_frmReq.RepairRequisition.CMD.IDDEVISE = CBX_CURRENCY.SelectedValue
        End If
    End Sub

    Private Sub CBX_PRIORITYLEVEL_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBX_PRIORITYLEVEL.SelectedValueChanged
        If m_frmReq Is Nothing Then Exit Sub
        If Not m_frmReq.Doc.ChargementEnCours Then
            m_frmReq.RepairRequisition.CMD.IDCRITICITE = CBX_PRIORITYLEVEL.SelectedValue
        End If
    End Sub
End Class
