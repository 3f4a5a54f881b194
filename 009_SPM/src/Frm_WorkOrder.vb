' Creates, edits and saves a kit work order held in a CWorkOrder, whose single header row (CMD) is
' bound through Bind_Cmd to the form's controls. Load fills sites, numbering, user and default
' values, then accepts all pending changes, so only edits made afterwards count as modifications.
' When an existing order is opened, loadDocument replaces m_wo with the order read from
' rs_WorkOrder. The kit detail grid, the synthesis counts and the delivery-note and receipt grids
' are all read from rs_WorkOrder, by order id or by kit reference id. Action buttons open
' requisition, delivery, receipt and kit-making forms, and several of them refuse to go on while
' the order has unsaved changes.
Imports TalvoVia.KIT
Imports TalvoVia
Imports SPM_Core
Imports PeldeRex

Public Class Frm_WorkOrder
    Inherits SPM.CDocMDI

    ''' <summary>
    ''' The order being edited. It starts as an empty CWorkOrder for a new order and is replaced
    ''' wholesale by loadDocument. Its CMD row is what Bind_Cmd and every check in this form read.
    ''' </summary>
    Private m_wo As New CWorkOrder
    ''' <summary>
    ''' These three grid binders are created on first use and then reused, so updateDescriptors must
    ''' skip any that are still Nothing.
    ''' </summary>
    Private m_gbSynthesis As CGridBinder
    Private m_gbPartsInWorkShop As CGridBinder
    Private m_gbKitReceived As CGridBinder

    ''' <summary>
    ''' Filled only when the order already has a client order (IDCMDCLIENT set); see loadSynthese.
    ''' </summary>
    Private m_dtsSynthese As DTS_KIT_Synthese
    Private m_gsDN As CDatagridviewSelectionManager
    Private m_gsRF As CDatagridviewSelectionManager
    Private m_gsDetail As CDatagridviewSelectionManager


    ''' <summary>
    ''' Guard for chk_inProgress: afficheStatut sets it to False while it ticks the box itself, so
    ''' the CheckedChanged handler does not write a status back into the row.
    ''' </summary>
    Private m_updateStatut As Boolean = True
    ''' <summary>
    ''' Status as last loaded or saved, not as currently edited. afficheStatut uses it to lock the
    ''' in-progress checkbox once the stored order has reached INPROGRESS.
    ''' </summary>
    Private m_statutLoaded As Statut.WO = Statut.WO.INCREATION

    ''' <summary>
    ''' Kits returned by the kit-making dialog. It is reset by loadDocument, reused to reopen that
    ''' dialog, and passed to receipt creation (Nothing if the dialog was never confirmed).
    ''' </summary>
    Private m_kits As CKITMaking_KITList

#Region "init"

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Overrides Function getTypeDocument() As TypeDocument
        Return TypeDocument.WorkOrder
    End Function
#End Region

#Region " Vues héritées "
    Public Overrides ReadOnly Property CanBeCancel()
        Get
            Return False
        End Get
    End Property
    Public Overrides ReadOnly Property CanBePrint()
        Get
            Return False
        End Get
    End Property
    Public Overrides ReadOnly Property CanBeRefresh()
        Get
            Return True
        End Get
    End Property

    Public Overrides Sub CancelDocument()
    End Sub

    Public Overrides ReadOnly Property DocType() As TalvoVia.CDeleteDoc_Infos.eTypeDocument
        Get
            Return CDeleteDoc_Infos.eTypeDocument.WORKORDER
        End Get
    End Property

    Public Overrides Function getIdFormat() As Integer
        ' Format id chosen by initDocNumber or by the format dialog in FRM_SELECTFORMAT_Closing.
        Return m_wo.CMD.IDFORMAT
    End Function

    Protected Overrides Function getNomDroits() As String
        Return "Category_WorkOrder"
    End Function

    Public Overrides Function getNumdoc() As String
        Return m_wo.CMD.NUMDOC
    End Function

    Public Overrides Function getTitleHeader() As String
        Return GetLocalStr("Title_WorkOrder")
    End Function

    ''' <summary>
    ''' UPDATE disables every field recursively and also locks site and store. RENEW only locks site
    ''' and store. CREA leaves everything as designed. Any other mode throws. It is called from
    ''' loadSites, Load and loadDocument.
    ''' </summary>
    Protected Overrides Sub InitModeOuverture()
        Select Case ModeOuverture

            Case SPM_Core.Module1.ModeOuverture.UPDATE 'CONSULTATION OU VALIDATION
                InhibeRecursifChamps(Me, False)
                CBX_SITE.Enabled = False
                cbx_Store.Enabled = False

            Case SPM_Core.Module1.ModeOuverture.CREA

            Case SPM_Core.Module1.ModeOuverture.RENEW 'RENOUVELLEMENT
                CBX_SITE.Enabled = False
                cbx_Store.Enabled = False

            Case Else
                Throw New Exception("FRM_WorkOrder.InitModeOuverture : type d'ouverture non géré")

        End Select

    End Sub

    Public Overrides ReadOnly Property MenuEnable() As Object
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Validate and EndEdit push a value still being typed into the row first; without them
    ''' isModified would miss the last edit.
    ''' </summary>
    Public Overrides ReadOnly Property Modified() As Boolean
        Get
            Me.Validate()
            Bind_Cmd.EndEdit()
            Return m_wo.isModified
        End Get
    End Property

    Public Overrides Sub PrintDocument()

    End Sub

    Public Overrides Sub RefreshDocument()
        MyBase.RefreshDocument()


    End Sub

    Public Overrides Sub refresh(ByVal request As CRequestObject)
        MyBase.refresh(request)
    End Sub

    ''' <summary>
    ''' Commits pending edits, sends only the changed rows to rs_WorkOrder, then adopts the returned
    ''' id, accepts changes, switches to UPDATE mode and reloads the details. The wait state is
    ''' ended on both success and failure.
    ''' </summary>
    Protected Overrides Function save() As Boolean
        Dim retour As Boolean = True
        DebutAttente()

        Me.Validate()
        Bind_Cmd.EndEdit()

        If ModeOuverture = SPM_Core.Module1.ModeOuverture.CREA Then
            m_wo.CMD.IDUSER_DOC = User.IDUser
            ' For a new order whose row is not yet Added, the whole dataset is accepted and only the
            ' header row is re-marked Added. GetChanges below then sends that header as an insert
            ' and nothing else from the other tables.
            If m_wo.CMD.RowState <> DataRowState.Added Then
                m_wo.Dataset.AcceptChanges()
                m_wo.CMD.SetAdded()
            End If
        End If

        ' l_wo is given only the dataset's pending changes, so the service receives just the
        ' modified rows while m_wo keeps its full data.
        Dim l_wo As CWorkOrder = m_wo.Clone
        l_wo.Dataset = m_wo.Dataset.GetChanges

        'Enregistrement
        Try
            Dim saveReturn As CSaveReturn = rs_WorkOrder.save(l_wo, User.IDUser)
            ' Recording the saved status before afficheStatut runs means an order saved as in
            ' progress gets its checkbox locked.
            m_statutLoaded = m_wo.CMD.IDSTATUT
            ' ReAffect receives the header table, the current id and the id returned by save. Its
            ' result becomes the document id, and that id is then written to the header row and to
            ' the form's Id.
            m_wo.IDDocument = CIDAffecter.ReAffect(m_wo.Dataset.TBL_KIT_WORKORDER, m_wo.IDDocument, saveReturn.idCmd)
            m_wo.CMD.ID = m_wo.IDDocument
            Id = m_wo.IDDocument

            ' After this, Modified reports False until the next edit.
            m_wo.acceptChanges()

            ' Mode must change before initCbxSite, which enables site and store only in CREA mode,
            ' so both become locked now.
            ModeOuverture = SPM_Core.Module1.ModeOuverture.UPDATE

            afficheStatut(m_wo.CMD.IDSTATUT)

            initCbxSite()
            loadDetailsByIdWo()

            ' Asks the MDI to refresh the documents of the reference kind for this order's IDREF,
            ' naming this work order and its number as the source.
            m_MDI.ExectuteRequest(Me, New CRequestObject(m_wo.CMD.IDREF, _
                                                        CDeleteDoc_Infos.eTypeDocument.REF, _
                                                        eRequestType.refresh, _
                                                        CDeleteDoc_Infos.eTypeDocument.WORKORDER, _
                                                        m_wo.CMD.NUMDOC))

        Catch ex As Exception
            ' Ends the wait state before the exception leaves, because the FinAttente below is
            ' skipped on failure.
            FinAttente()
            Throw ex
        End Try

        FinAttente()

        Return retour
    End Function

    ''' <summary>
    ''' Called when a kit is picked from the list. It stores the reference, reloads the kit
    ''' composition by reference (the order may have no id yet), picks the unit, and resets the
    ''' store for the current site.
    ''' </summary>
    Public Sub setPN(ByVal idref As Integer, ByVal pn As String)
        m_wo.CMD.IDREF = idref
        m_wo.CMD.PN = pn
        ' Clearing the unit makes BindUOMs assign the new reference's base unit, instead of
        ' testing the old unit against the new reference's list.
        m_wo.CMD.SetIDUOMNull()

        Bind_Cmd.ResetBindings(False)
        loadDetailsByIdRef()

        Bind_Cmd.EndEdit()
        BindUOMs()

        updateOutlet()

        FinAttente(True)
    End Sub

    ''' <summary>
    ''' The loading flag keeps site-change handling from renumbering while the form is filled.
    ''' Clearing m_kits makes the next kit-making dialog start from the order id.
    ''' </summary>
    Protected Overrides Sub loadDocument(ByVal id As Integer)
        Doc.ChargementEnCours = True
        m_wo = rs_WorkOrder.loadDocument(id, User.IDUser)
        m_statutLoaded = m_wo.CMD.IDSTATUT

        bindCombos()
        bindDoc()
        afficheStatut(m_wo.CMD.IDSTATUT)
        loadDetailsByIdWo()
        InitModeOuverture()
        updateBtnReq()

        updateOutlet()

        loadSynthese()
        m_kits = Nothing
    End Sub

    ''' <summary>
    ''' Only runs when the order has a client order. Each count in the synthesis row sets both the
    ''' maximum and the default of its spin box, and a null count gives 0. For example,
    ''' NBKITAVAILABLE = 5 lets 1 to 5 kits be prepared, with 5 proposed. The progress bar spans 0
    ''' to NBKITORDERED.
    ''' </summary>
    Private Sub loadSynthese()
        If Not m_wo.CMD.IsIDCMDCLIENTNull Then
            m_dtsSynthese = rs_WorkOrder.getSynthese(m_wo.IDDocument)
            Bind_synthese.DataSource = m_dtsSynthese
            Bind_synthese.ResetBindings(False)

            ' The binding's current row supplies every count used below.
            Dim synth As DTS_KIT_Synthese.TBL_VKIT_SYNTHESERow = Bind_synthese.Current.Row
            If synth.IsNBKITAVAILABLENull Then
                NUD_QtyKitToPrepare.Maximum = 0
                NUD_QtyKitToPrepare.Value = 0
            Else
                NUD_QtyKitToPrepare.Maximum = synth.NBKITAVAILABLE
                NUD_QtyKitToPrepare.Value = synth.NBKITAVAILABLE
            End If

            If synth.IsNBKITINPROGRESSNull Then
                NUD_QtyKitToDeliver.Maximum = 0
                NUD_QtyKitToDeliver.Value = 0
            Else
                NUD_QtyKitToDeliver.Maximum = synth.NBKITINPROGRESS
                NUD_QtyKitToDeliver.Value = synth.NBKITINPROGRESS
            End If


            ProgressBar1.Minimum = 0
            If synth.IsNBKITORDEREDNull Then
                ProgressBar1.Maximum = 0

            Else
                ProgressBar1.Maximum = Convert.ToInt32(synth.NBKITORDERED)
            End If

            ' The workshop grids are loaded only when their counts are positive, so with no kits
            ' used or created they keep their earlier content or stay unbound.
            If (Not synth.IsNBKITUSEDBYWORKORDERNull AndAlso synth.NBKITUSEDBYWORKORDER > 0) Then
                loadDN()
            End If

            If (Not synth.IsNBKITCREATEDNull AndAlso synth.NBKITCREATED > 0) Then
                loadRF()
            End If

            Bind_synthese.ResetBindings(False)
        End If
    End Sub

    ''' <summary>
    ''' Deserializes the parts-in-workshop rows for this order into a typed dataset and binds them.
    ''' The binder is built once and only its data source is swapped afterwards.
    ''' </summary>
    Private Sub loadDN()
        Dim reader As AMS_DBTools.CDatasetBinarySerializer = rs_WorkOrder.getPartsInWorkshop(m_wo.IDDocument)
        Dim dts As New DTS_KIT_DN
        reader.ReadDataIntoDataSet(dts)

        If m_gbPartsInWorkShop Is Nothing Then
            m_gbPartsInWorkShop = New CGridBinderSPM(2080, grid_PartsInWorkshop)
        End If

        m_gbPartsInWorkShop.setDataSource(dts)
    End Sub
    ''' <summary>
    ''' Same pattern as loadDN, for kits received back from the workshop.
    ''' </summary>
    Private Sub loadRF()
        Dim reader As AMS_DBTools.CDatasetBinarySerializer = rs_WorkOrder.getPartsReceivedFromWorkshop(m_wo.IDDocument)
        Dim dts As New DTS_KIT_RF
        reader.ReadDataIntoDataSet(dts)

        If m_gbKitReceived Is Nothing Then
            m_gbKitReceived = New CGridBinderSPM(2081, Grid_KitReceivedFromWorkShop)
        End If

        m_gbKitReceived.setDataSource(dts)
    End Sub

    ''' <summary>
    ''' Site and store may change only while the order is being created, since the document number
    ''' depends on the site.
    ''' </summary>
    Private Sub initCbxSite()
        CBX_SITE.Enabled = (Doc.ModeOuverture = SPM_Core.Module1.ModeOuverture.CREA)
        cbx_Store.Enabled = (Doc.ModeOuverture = SPM_Core.Module1.ModeOuverture.CREA)
    End Sub

    Protected Overrides Sub updateDescriptors()
        If Not m_gbSynthesis Is Nothing Then
            m_gbSynthesis.updateDescriptor()
        End If
        If Not m_gbKitReceived Is Nothing Then
            m_gbKitReceived.updateDescriptor()
        End If

        If Not m_gbPartsInWorkShop Is Nothing Then
            m_gbPartsInWorkShop.updateDescriptor()
        End If
    End Sub

#Region "ErrorProvider"

    Private Sub resetErrorProvider()
        ErrorProvider.Clear()
    End Sub

    Private Sub SetErrorProvider(ByVal ctrl As Control)
        ErrorProvider.SetError(ctrl, GetLocalStr("Various_FieldCompulsory"))
    End Sub

#End Region

    ''' <summary>
    ''' The checks build up with status. Every status from INCREATION upward needs a kit reference.
    ''' INPROGRESS and above also need store, currency, a positive unit, condition, quantity and
    ''' unit price. Every failing field is flagged, not just the first. Example: an in-progress
    ''' order whose unit BindUOMs reset to 0 fails on cbx_uomQty.
    ''' </summary>
    Protected Overrides Function verifChampsObligatoires() As CDocMDI.eResultatValidation
        Dim retour As Boolean = True
        Me.Validate()
        Bind_Cmd.EndEdit()
        resetErrorProvider()

        Dim statut_actuel As Statut.WO = m_wo.CMD.IDSTATUT
        Dim st As DTS_WO.TBL_KIT_WORKORDERRow

        If m_wo.CMD.IDSTATUT >= TalvoVia.Statut.WO.INCREATION Then
            st = m_wo.CMD

            If st.IsIDREFNull Then
                retour = False
                SetErrorProvider(tbx_Kit)
            End If

        End If

        If m_wo.CMD.IDSTATUT >= Statut.WO.INPROGRESS Then
            st = m_wo.CMD

            If st.IsIDTIERS_STORENull Then
                retour = False
                SetErrorProvider(cbx_Store)
            End If
            If st.IsIDDEVISENull Then
                retour = False
                SetErrorProvider(cbx_devise)
            End If

            If st.IsIDUOMNull OrElse st.IDUOM <= 0 Then
                retour = False
                SetErrorProvider(cbx_uomQty)
            End If

            If st.IsIDCONDNull Then
                retour = False
                SetErrorProvider(cbx_cond)
            End If

            If st.IsQTYNull Then
                retour = False
                SetErrorProvider(TBX_NBR)
            End If

            If st.IsUNITPRICENull Then
                retour = False
                SetErrorProvider(tbx_unitprice)
            End If


        End If

        If retour = True Then
            Return CDocMDI.eResultatValidation.Ok
        Else
            Return CDocMDI.eResultatValidation.NotOk
        End If
    End Function

    ''' <summary>
    ''' Applies the user's date display format to the four date pickers.
    ''' </summary>
    Private Sub initDTP()
        Me.DTP_DATE.CustomFormat = DateTimeCell.UserDefinedFormat
        Me.DTP_Deadline.CustomFormat = DateTimeCell.UserDefinedFormat
        Me.dtp_expdate.CustomFormat = DateTimeCell.UserDefinedFormat
        Me.dtp_manufdate.CustomFormat = DateTimeCell.UserDefinedFormat
    End Sub


#End Region

    ''' <summary>
    ''' Raising the loading flag makes CBX_SITE_SelectedIndexChanged skip number cancellation and
    ''' renumbering while the form closes.
    ''' </summary>
    Private Sub Frm_WorkOrder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Doc.ChargementEnCours = True
    End Sub

    Private Sub Frm_WorkOrder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A new order (CDocMDI.create) comes here without the loading flag that open sets.
        Doc.ChargementEnCours = True
        m_gsDetail = New CDatagridviewSelectionManager(Grid_Synthesis)
        m_gsDN = New CDatagridviewSelectionManager(grid_PartsInWorkshop)
        m_gsRF = New CDatagridviewSelectionManager(Grid_KitReceivedFromWorkShop)

        loadSites()
        InitModeOuverture()
        ' For a new order this shows the default INCREATION status. For a loaded one it shows the
        ' status read from the server.
        afficheStatut(m_statutLoaded)

        initDocNumber()
        initUserDoc()

        bindCombos()
        initCartouche()
        ' Mono's TabControl hands no binding context down to its pages: the Process tab's bound boxes (tbx_req) get the form's here.
        Tab_Process.BindingContext = BindingContext
        bindDoc()

        ' A new order gets its site's default store now. The force argument bypasses the loading
        ' flag that updateOutlet would otherwise respect.
        If ModeOuverture = SPM_Core.Module1.ModeOuverture.CREA Then
            updateOutlet(True)
        End If



        initDTP()

        Bind_Site.ResetBindings(False)

        ' Accepting here makes every value set during loading the baseline, so a freshly opened
        ' form is not reported as modified.
        Me.Validate()
        Bind_Cmd.EndEdit()
        m_wo.acceptChanges()

        Doc.ChargementEnCours = False


    End Sub

    ''' <summary>
    ''' Fills empty header fields with defaults. All four dates take the creation picker's value,
    ''' and the currency takes the default currency. Changes are then accepted, so these defaults do
    ''' not count as user edits.
    ''' </summary>
    Private Sub initCartouche()

        Dim row As DTS_WO.TBL_KIT_WORKORDERRow = m_wo.CMD
        With row
            If .IsDATE_CREATIONNull Then
                .DATE_CREATION = DTP_DATE.Value
            End If

            If .IsDATE_DEADLINENull Then
                .DATE_DEADLINE = DTP_DATE.Value
            End If

            If .IsDATE_EXPNull Then
                .DATE_EXP = DTP_DATE.Value
            End If
            If .IsDATE_MANUFNull Then
                .DATE_MANUF = DTP_DATE.Value
            End If

            If .IsIDDEVISENull Then
                .IDDEVISE = GetIDDeviseDefaut()
            End If

        End With

        Bind_Cmd.EndEdit()
        m_wo.Dataset.AcceptChanges()
        Bind_Cmd.ResetBindings(False)
    End Sub

    ''' <summary>
    ''' Condition and currency bind to the whole DonneesStandard source. The store list binds to its
    ''' depots, and updateOutlet narrows that list to the selected site.
    ''' </summary>
    Private Sub bindCombos()
        Bind_Condition.DataSource = DonneesStandard
        Bind_Devise.DataSource = DonneesStandard
        Bind_Store.DataSource = DonneesStandard.Depots
        BindUOMs()

        Bind_Condition.ResetBindings(False)
        Bind_Devise.ResetBindings(False)
        Bind_UOM.ResetBindings(False)
    End Sub

    Private Sub bindDoc()
        Bind_Cmd.DataSource = m_wo.CMD.Table
        Bind_Cmd.ResetBindings(False)
    End Sub

    ''' <summary>
    ''' Only an order with no outlet yet (a new one) takes the selected site and the current user as
    ''' author. The accept that follows keeps these assignments from counting as edits.
    ''' </summary>
    Private Sub initUserDoc()
        If m_wo.CMD.IsIDTIERS_OUTLETNull Then
            m_wo.CMD.IDTIERS_OUTLET = CBX_SITE.SelectedValue
            m_wo.CMD.IDUSER_DOC = User.IDUser
            m_wo.CMD.USER_DOC = User.Prenom & " " & User.Nom
            tbx_user.Text = m_wo.CMD.USER_DOC
        End If
        m_wo.Dataset.AcceptChanges()

        setTitle()
    End Sub

    ''' <summary>
    ''' Example: NUMDOC WO-12 gives the title Work order -- WO-12. A null number gives just Work
    ''' order.
    ''' </summary>
    Public Sub setTitle()
        Dim str_title As String
        Try
            str_title = "Work order"

        Catch ex As Exception
        End Try

        If Not m_wo.CMD.IsNUMDOCNull Then
            str_title &= " -- " & m_wo.CMD.NUMDOC
        End If
        Me.Text = str_title
    End Sub

    ''' <summary>
    ''' In CREA mode it looks up the ORD / BD_WorkOrder format for the selected site, stores its id
    ''' and fetches the next number. If the site has no format it returns at once and leaves the
    ''' previous number in place. Otherwise it shows the stored number and disables manual
    ''' numbering.
    ''' </summary>
    Private Sub initDocNumber()

        If ModeOuverture = SPM_Core.Module1.ModeOuverture.CREA Then
            Dim ds As DataSet = webDocType.getFormatSubTypeDoc(CStr("ORD"), _
                                                               CStr("BD_WorkOrder"), _
                                                               CType(CBX_SITE.SelectedValue, Integer))

            ' This early exit also skips the AcceptChanges at the end.
            If ds.Tables(0).Rows.Count = 0 Then
                Exit Sub
            End If

            m_wo.CMD.IDFORMAT = ds.Tables(0).Rows(0).Item("IDFORMAT")
            TBX_NUMBER.Text = webDocType.getNextDocNumber(m_wo.CMD.IDFORMAT, False)

            m_wo.CMD.NUMDOC = TBX_NUMBER.Text

        Else
            If Not m_wo.CMD.IsNUMDOCNull Then
                TBX_NUMBER.Text = m_wo.CMD.NUMDOC
            End If
            BTN_NUMBER.Enabled = False
        End If
        ' Keeps the assigned number and format from counting as user modifications.
        m_wo.Dataset.AcceptChanges()

    End Sub

    Private Sub loadSites()
        Bind_Site.DataSource = rs_RepairReq.getListeSites(User.IDUser)
        InitModeOuverture()
    End Sub

    ''' <summary>
    ''' Lets the user pick a numbering format for work orders at the current site. The result is
    ''' applied in FRM_SELECTFORMAT_Closing.
    ''' </summary>
    Private Sub BTN_NUMBER_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles BTN_NUMBER.Click
        Dim frmSelectFormat As New FRM_SelectFormat(FRM_SelectFormat.TypeDeDoc.Order, FRM_SelectFormat.SousTypeDeDoc.WO, CBX_SITE.SelectedValue)
        frmSelectFormat.MdiParent = MdiParent
        frmSelectFormat.FenetreParent = Me
        AddHandler frmSelectFormat.Closing, AddressOf FRM_SELECTFORMAT_Closing
        frmSelectFormat.Open()
    End Sub

    ''' <summary>
    ''' Only a Yes result is applied. getNumber positions 0, 1 and 2 hold the number id, the number
    ''' text and the format id.
    ''' </summary>
    Private Sub FRM_SELECTFORMAT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If CType(sender, FRM_SelectFormat).DialogResult = System.Windows.Forms.DialogResult.Yes Then
            m_wo.CMD.IDNUMDOC = CInt(CType(sender, FRM_SelectFormat).getNumber(0))
            m_wo.CMD.NUMDOC = CType(sender, FRM_SelectFormat).getNumber(1)
            m_wo.CMD.IDFORMAT = CType(sender, FRM_SelectFormat).getNumber(2)
            TBX_NUMBER.Text = m_wo.CMD.NUMDOC
        End If
    End Sub

    ''' <summary>
    ''' While creating, it opens a single-selection list of kit part numbers for the current site.
    ''' Once the order exists, the kit can no longer be changed, and the button opens the
    ''' part-number form of the current reference instead.
    ''' </summary>
    Private Sub btn_kit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_kit.Click
        If ModeOuverture = SPM_Core.Module1.ModeOuverture.CREA Then
            Dim l_liste As FRM_Liste.Liste
            l_liste.TypeListe = FRM_Liste.TypeListe.ListePNKit
            Dim frmListe As New FRM_Liste(l_liste, True, FarPoint.Win.Spread.OperationMode.SingleSelect, True, Nothing, True, CBX_SITE.SelectedValue, True, False, False)
            frmListe.MdiParent = MdiParent
            frmListe.FenetreParent = Me
            AddHandler frmListe.BoutonSelectClick, AddressOf FRM_LISTE_PN_Select
            frmListe.Open()
        Else
            DebutAttente()
            Dim l_doc As New FRM_PN
            l_doc.IDPN = m_wo.CMD.IDREF
            l_doc.MdiParent = m_MDI
            If l_doc.open Then
                l_doc.Show()
            End If
            FinAttente()
        End If


    End Sub

    ''' <summary>
    ''' The first selected row supplies the reference id (column 0) and the part number (column 2)
    ''' handed to setPN.
    ''' </summary>
    Private Sub FRM_LISTE_PN_Select(ByVal sender As Object)
        Dim included As ArrayList = CType(sender, FRM_Liste).GetSelectedID 'included.count=1
        If included Is Nothing = False Then
            Dim PN_idref As Integer = included.Item(0)(0)
            Dim PN_pn As String = included.Item(0)(2)
            Dim PN_ind As String = included.Item(0)(3)
            setPN(PN_idref, PN_pn)

        End If
    End Sub


    ''' <summary>
    ''' Does nothing until a kit reference is set. With no unit chosen, the reference must have
    ''' exactly one base unit, otherwise this throws. A chosen unit absent from the reference's list
    ''' is reset to 0, which verifChampsObligatoires rejects for in-progress orders.
    ''' </summary>
    Private Sub BindUOMs()
        If m_wo.CMD.IsIDREFNull Then
        Else
            Dim ds As DataSet = rs_PN.getListUOMs(m_wo.CMD.IDREF)

            If m_wo.CMD.IsIDUOMNull Then
                If ds.Tables(0).Select("ISUOMBASE = 1").Length = 1 Then
                    m_wo.CMD.IDUOM = ds.Tables(0).Select("ISUOMBASE = 1")(0).Item(0)
                Else
                    Throw New Exception("Frm_WorkOrder.BindUoms : ERROR , pas d'UOM de base pour PN " & m_wo.CMD.PN)
                End If
            Else
                If m_wo.CMD.IsIDUOMNull = False Then
                    If ds.Tables(0).Select("id = " & m_wo.CMD.IDUOM).Length <= 0 Then
                        m_wo.CMD.IDUOM = 0
                    End If
                End If
            End If
            ds.Tables(0).TableName = "uoms"
            Bind_UOM.DataSource = ds
        End If

    End Sub

    ''' <summary>
    ''' Outside loading, the number reserved under the current format is released before
    ''' initDocNumber overwrites TBX_NUMBER. Reversing the two would release the new site's number
    ''' instead.
    ''' </summary>
    Private Sub CBX_SITE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBX_SITE.SelectedIndexChanged


        Bind_Site.EndEdit()

        If Not Doc.ChargementEnCours Then
            webDocType.tryToAnnuleResa(m_wo.CMD.IDFORMAT, TBX_NUMBER.Text, 0)
        End If

        If Not Doc.ChargementEnCours Then
            initDocNumber()
            updateOutlet()
            setTitle()
        End If
    End Sub

    ''' <summary>
    ''' Kit composition looked up by reference. It is used right after a kit is picked, when the
    ''' order may not yet have an id.
    ''' </summary>
    Private Sub loadDetailsByIdRef()
        If m_wo.CMD.IsIDREFNull Then

        Else
            Dim dts_synthesis As New DTS_KIT_DETAILS
            rs_WorkOrder.getKitDetailsByIDRef(m_wo.CMD.IDREF).ReadDataIntoDataSet(dts_synthesis)
            If m_gbSynthesis Is Nothing Then
                m_gbSynthesis = New CGridBinderSPM(2076, Grid_Synthesis)
            End If
            m_gbSynthesis.setDataSource(dts_synthesis)
        End If

    End Sub
    ''' <summary>
    ''' Kit composition as recorded for this order's id. It is used after loading and after saving.
    ''' </summary>
    Private Sub loadDetailsByIdWo()

        Dim dts_synthesis As New DTS_KIT_DETAILS
        rs_WorkOrder.getKitDetailsByWorkOrder(Me.m_wo.IDDocument).ReadDataIntoDataSet(dts_synthesis)
        If m_gbSynthesis Is Nothing Then
            m_gbSynthesis = New CGridBinderSPM(2076, Grid_Synthesis)
        End If
        m_gbSynthesis.setDataSource(dts_synthesis)
    End Sub

    ''' <summary>
    ''' Does nothing while the form is loading, unless forced. Once the order has an outlet, the
    ''' store list is filtered to the selected site. The store is then always reset to that site's
    ''' default depot, which overwrites any store chosen by hand.
    ''' </summary>
    Private Sub updateOutlet(Optional ByVal force As Boolean = False)
        If Doc.ChargementEnCours And Not force Then
            Exit Sub
        End If
        Try
            If Not m_wo.CMD.IsIDTIERS_OUTLETNull Then
                Bind_Store.Filter = "idTiers_Site = " & CBX_SITE.SelectedValue
            End If
            m_wo.CMD.IDTIERS_STORE = CCacheSimple.GetInstance(RSCache.TypeCacheSimple.DEPOT, False).getDepotDefautId(CType(CBX_SITE.SelectedValue, Integer))
            cbx_Store.SelectedValue = m_wo.CMD.IDTIERS_STORE
        Catch ex As Exception

            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Returns False and tells the user to save first when the order has unsaved changes; otherwise
    ''' returns True.
    ''' </summary>
    Private Function showSaveMessage() As Boolean
        showSaveMessage = True
        Bind_Cmd.EndEdit()
        If m_wo.isModified Then
            MessageBox.Show(GetLocalStr("Error_MustSave"), _
               GetLocalStr("Title_WorkOrder"), _
               MessageBoxButtons.OK, _
               MessageBoxIcon.Information, _
               MessageBoxDefaultButton.Button1)
            showSaveMessage = False
        End If
    End Function
#Region "Actions"

    ''' <summary>
    ''' The order must be in progress. If no requisition is linked yet, the order must also be
    ''' saved, and a requisition is then created from it. If one is linked, that requisition is
    ''' opened instead.
    ''' </summary>
    Private Sub btn_createReq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_createReq.Click

        ' Ends the row edit so the status just toggled by the checkbox is read from the row.
        Me.m_wo.CMD.EndEdit()

        If m_wo.CMD.IDSTATUT < Statut.WO.INPROGRESS Then
            MessageBox.Show(GetLocalStr("WO_MustBeInProgress"), _
               GetLocalStr("Title_WorkOrder"), _
               MessageBoxButtons.OK, _
               MessageBoxIcon.Information)
        Else
            If m_wo.CMD.IsIDCMDCLIENTNull Then
                If Not showSaveMessage() Then
                    Exit Sub
                Else
                    Dim FRM_REQ As New FRM_REQUISITION
                    FRM_REQ.Mode = FRM_REQUISITION.eMode.CreateReqFromWorkOrder
                    FRM_REQ.IDRequisition = 0
                    FRM_REQ.MdiParent = m_MDI
                    FRM_REQ.FenetreParent = m_MDI
                    If FRM_REQ.open Then
                        FRM_REQ.CreateReqFromWorkOrder(m_wo)
                    End If
                End If
            Else

                Dim FRM_REQUISITION As New FRM_REQUISITION
                FRM_REQUISITION.IDRequisition = m_wo.CMD.IDCMDCLIENT
                FRM_REQUISITION.MdiParent = m_MDI
                If FRM_REQUISITION.open Then
                    FRM_REQUISITION.Show()
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' The button label follows whether a requisition is already linked, matching the two branches
    ''' of btn_createReq_Click.
    ''' </summary>
    Private Sub updateBtnReq()
        If m_wo.CMD.IsIDCMDCLIENTNull Then
            btn_createReq.Text = GetLocalStr("WO_CreateOrder")
        Else
            btn_createReq.Text = GetLocalStr("WO_ShowOrder")
        End If
    End Sub

    ''' <summary>
    ''' Needs a saved order and a non-zero quantity no greater than the available kit count. It then
    ''' opens a delivery form prefilled for that many kits, with this order's number and id.
    ''' </summary>
    Private Sub btn_createDN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_createDN.Click
        If Not showSaveMessage() Then
            Exit Sub
        ElseIf NUD_QtyKitToPrepare.Value = 0 Then
            Exit Sub
        ElseIf NUD_QtyKitToPrepare.Value > CType(Bind_synthese.Current.row, DTS_KIT_Synthese.TBL_VKIT_SYNTHESERow).NBKITAVAILABLE Then
            Exit Sub
        Else

            Dim FRM_DELIVERY As New FRM_DELIVERY
            FRM_DELIVERY.Mode = FRM_DELIVERY.eMode.CreateReqFromWorkOrder
            FRM_DELIVERY.IDExpedition = 0
            FRM_DELIVERY.MdiParent = m_MDI
            FRM_DELIVERY.FenetreParent = m_MDI
            If FRM_DELIVERY.open Then
                FRM_DELIVERY.CreateDNFromWorkOrder(NUD_QtyKitToPrepare.Value, m_wo.CMD.NUMDOC, m_wo.IDDocument, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The quantity is checked against NBKITUSEDBYWORKORDER, while the spin box limit comes from
    ''' NBKITINPROGRESS. Example: 4 in progress and 3 used lets 4 be entered, but the request stops
    ''' here. The kits from kit-making go with the receipt.
    ''' </summary>
    Private Sub btn_CreateRF_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CreateRF.Click
        If Not showSaveMessage() Then
            Exit Sub
        ElseIf NUD_QtyKitToDeliver.Value = 0 Then
            Exit Sub
        ElseIf NUD_QtyKitToDeliver.Value > CType(Bind_synthese.Current.row, DTS_KIT_Synthese.TBL_VKIT_SYNTHESERow).NBKITUSEDBYWORKORDER Then
            Exit Sub
        Else

            Dim FRM_RECEIPT As New FRM_RECEIPT
            FRM_RECEIPT.Mode = FRM_RECEIPT.eMode.CreateReqFromWorkOrder
            FRM_RECEIPT.IDReception = 0
            FRM_RECEIPT.MdiParent = m_MDI
            FRM_RECEIPT.FenetreParent = m_MDI
            If FRM_RECEIPT.open Then
                FRM_RECEIPT.CreateRFFromWorkOrder(System.Convert.ToInt32(NUD_QtyKitToDeliver.Value), m_wo.CMD.NUMDOC, m_wo.IDDocument, m_kits)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The early Exit Sub lines still pass through Finally, so the wait state started above always
    ''' ends.
    ''' </summary>
    Private Sub ctx_dn_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_dn_open.Click
        Try
            Module1.DebutAttente()

            If m_gbPartsInWorkShop Is Nothing Then Exit Sub
            If m_gbPartsInWorkShop.Bind.Current Is Nothing Then Exit Sub

            ' The selected delivery row's idexp identifies the delivery note to open.
            Dim idexp As Integer = CType(m_gbPartsInWorkShop.Bind.Current.row, DTS_KIT_DN.TBL_VKIT_PARTSINWORKSHOPRow).idexp

            Dim doc As FRM_DELIVERY = New FRM_DELIVERY
            doc.Id = idexp
            doc.MdiParent = m_MDI

            If doc.open() Then
                doc.Show()
            End If

        Catch ex As Exception
            Throw ex
        Finally
            Module1.FinAttente()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as ctx_dn_open_Click, opening the receipt given by the selected row's IDRECE.
    ''' </summary>
    Private Sub ctx_rf_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_rf_open.Click
        Try
            Module1.DebutAttente()

            If m_gbKitReceived Is Nothing Then Exit Sub
            If m_gbKitReceived.Bind.Current Is Nothing Then Exit Sub

            Dim idexp As Integer = CType(m_gbKitReceived.Bind.Current.row, DTS_KIT_RF.TBL_VKIT_RECEIVEDFROMWORKSHOPRow).IDRECE

            Dim doc As FRM_RECEIPT = New FRM_RECEIPT
            doc.Id = idexp
            doc.MdiParent = m_MDI

            If doc.open Then
                doc.Show()
            End If

        Catch ex As Exception
            Throw ex
        Finally
            Module1.FinAttente()
        End Try
    End Sub

    ''' <summary>
    ''' Ignored while afficheStatut is setting the box itself. Otherwise the box switches the row
    ''' between INPROGRESS and INCREATION only.
    ''' </summary>
    Private Sub chk_inProgress_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_inProgress.CheckedChanged
        If Not m_updateStatut Then
            Exit Sub
        End If

        If chk_inProgress.Checked Then
            updateStatut(Statut.WO.INPROGRESS)
        Else
            updateStatut(Statut.WO.INCREATION)
        End If

    End Sub

    Private Sub updateStatut(ByVal s As Statut.WO)
        m_wo.CMD.IDSTATUT = s
        afficheStatut(s)
    End Sub

    ''' <summary>
    ''' The label is chosen from the offset from INCREATION: 0 is in creation, 1 in progress, 2
    ''' closed settled, 3 closed not settled. Any other offset throws. A status above INCREATION
    ''' ticks the box under the guard. The box stays editable only while the stored status is below
    ''' INPROGRESS, so a saved in-progress order cannot be set back.
    ''' </summary>
    Private Sub afficheStatut(ByVal s As Statut.WO)
        Dim libelle As String
        Select Case CInt(s) - CInt(Statut.WO.INCREATION)
            Case 0
                libelle = GetLocalStr("Status_InCreation")
            Case 1
                libelle = GetLocalStr("Status_InProgress")
            Case 2
                libelle = GetLocalStr("Status_ClosedSettled")
            Case 3
                libelle = GetLocalStr("Status_ClosedNotSettled")
            Case Else
                Throw New Exception("frm_workorder.setStatut : type de statut '" & CType(s, System.Enum).ToString & "' non géré.")
        End Select
        If s > Statut.WO.INCREATION Then
            m_updateStatut = False
            chk_inProgress.Checked = True
            m_updateStatut = True
        End If
        chk_inProgress.Enabled = m_statutLoaded < Statut.WO.INPROGRESS

        TBX_STATUS.Text = libelle
    End Sub

    ''' <summary>
    ''' Needs a current synthesis row with kits in progress. The first time, the dialog is built
    ''' from the order id. Afterwards it reopens with the kits kept from the last confirmed run, and
    ''' only an OK result replaces them.
    ''' </summary>
    Private Sub btn_making_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_making.Click

        If Bind_synthese.Current Is Nothing Then
            Exit Sub
        End If
        Dim sync As DTS_KIT_Synthese.TBL_VKIT_SYNTHESERow = Bind_synthese.Current.Row
        If sync.IsNBKITINPROGRESSNull OrElse sync.NBKITINPROGRESS = 0 Then
            Exit Sub
        End If

        Dim frm As frm_kitMaking
        If m_kits Is Nothing Then
            frm = New frm_kitMaking(Me.m_wo.IDDocument)
        Else
            frm = New frm_kitMaking(m_kits)
        End If

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.m_kits = frm.Kits
        End If
    End Sub

#End Region

    ''' <summary>
    ''' A double-click reuses the context-menu handler, which opens the selected row's document.
    ''' </summary>
    Private Sub Grid_KitReceivedFromWorkShop_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Grid_KitReceivedFromWorkShop.CellMouseDoubleClick
        Me.ctx_rf_open_Click(Nothing, Nothing)
    End Sub

    Private Sub grid_PartsInWorkshop_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grid_PartsInWorkshop.CellMouseDoubleClick
        Me.ctx_dn_open_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Opens the part-number form of the selected detail row's reference. Finally ends the wait
    ''' state whatever the outcome.
    ''' </summary>
    Private Sub ctx_synthesis_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctx_synthesis_open.Click
        Try
            Module1.DebutAttente()

            Dim idref As Integer = CType(m_gbSynthesis.Bind.Current.row, DTS_KIT_DETAILS.TBL_VKIT_DETAILRow).IDREF

            Dim doc As FRM_PN = New FRM_PN
            doc.IDPN = idref
            doc.MdiParent = m_MDI

            If doc.open() Then
                doc.Show()
            End If

        Catch ex As Exception

        Finally
            Module1.FinAttente()
        End Try
    End Sub
End Class
